/* Stand-in for Windows' urlmon.dll, FindMimeFromData only, built to liburlmon.so for Mono.
 * Mono marshals the LPWStr arguments as UTF-16 (not wchar_t) and frees the returned
 * *ppwzMimeOut with free() (Marshal.FreeCoTaskMem on Unix), so the answer is malloc'd UTF-16.
 * It sniffs the bytes it is given: HTML markup gives text/html, other text gives text/plain,
 * anything else (control bytes) application/octet-stream. An empty buffer takes the proposed type. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define S_OK 0
#define E_INVALIDARG ((int32_t)0x80070057)
#define E_OUTOFMEMORY ((int32_t)0x8007000E)

static const char *html_marks[] = {
    "<!doctype html", "<html", "<head", "<title", "<body", "<script", "<table", "<div",
    "<font", "<pre", "<p>", "<br", "<a href", "<img", "<style", NULL
};

static int has_html(const unsigned char *buf, int32_t len)
{
    int32_t i;
    int k;

    for (i = 0; i < len; i++) {
        if (buf[i] != '<') continue;
        for (k = 0; html_marks[k]; k++) {
            size_t n = strlen(html_marks[k]);
            if ((size_t)(len - i) >= n && strncasecmp((const char *)buf + i, html_marks[k], n) == 0)
                return 1;
        }
    }
    return 0;
}

static int is_text(const unsigned char *buf, int32_t len)
{
    int32_t i;

    if (len >= 2 && ((buf[0] == 0xFF && buf[1] == 0xFE) || (buf[0] == 0xFE && buf[1] == 0xFF)))
        return 1; /* UTF-16 byte order mark */
    for (i = 0; i < len; i++)
        if (buf[i] < 0x20 && buf[i] != '\t' && buf[i] != '\n' && buf[i] != '\r' && buf[i] != '\f' && buf[i] != 0x1A)
            return 0;
    return 1;
}

static uint16_t *utf16_dup(const char *ascii)
{
    size_t i, n = strlen(ascii);
    uint16_t *w = malloc((n + 1) * sizeof(uint16_t));

    if (w == NULL) return NULL;
    for (i = 0; i <= n; i++) w[i] = (uint16_t)(unsigned char)ascii[i];
    return w;
}

static uint16_t *utf16_copy(const uint16_t *src)
{
    size_t n = 0;
    uint16_t *w;

    while (src[n]) n++;
    w = malloc((n + 1) * sizeof(uint16_t));
    if (w != NULL) memcpy(w, src, (n + 1) * sizeof(uint16_t));
    return w;
}

int32_t FindMimeFromData(void *pBC, const uint16_t *pwzUrl, const unsigned char *pBuffer,
                         int32_t cbSize, const uint16_t *pwzMimeProposed, int32_t dwMimeFlags,
                         uint16_t **ppwzMimeOut, int32_t dwReserved)
{
    const char *mime;

    (void)pBC; (void)dwMimeFlags; (void)dwReserved;
    if (ppwzMimeOut == NULL || (pBuffer == NULL && pwzUrl == NULL)) return E_INVALIDARG;
    *ppwzMimeOut = NULL;
    if ((pBuffer == NULL || cbSize <= 0) && pwzMimeProposed != NULL) {
        *ppwzMimeOut = utf16_copy(pwzMimeProposed);
        return *ppwzMimeOut ? S_OK : E_OUTOFMEMORY;
    }
    if (pBuffer == NULL || cbSize <= 0 || !is_text(pBuffer, cbSize))
        mime = "application/octet-stream";
    else if (has_html(pBuffer, cbSize))
        mime = "text/html";
    else
        mime = "text/plain";
    *ppwzMimeOut = utf16_dup(mime);
    return *ppwzMimeOut ? S_OK : E_OUTOFMEMORY;
}
