/* Stand-in for Windows' advapi32.dll, LogonUserA only, built to libadvapi32.so for Mono.
 * It checks the user name and password against this machine's local accounts (passwd and
 * shadow, through crypt) and hands back the account's uid as the token, which Mono's
 * WindowsIdentity(IntPtr) takes as a uid. The domain is ignored: there are only local accounts. */
#include <crypt.h>
#include <pwd.h>
#include <shadow.h>
#include <stdint.h>
#include <string.h>

int LogonUserA(const char *user, const char *domain, const char *password,
               int logonType, int logonProvider, intptr_t *token)
{
    struct passwd *pw = user ? getpwnam(user) : NULL;
    struct spwd *sp;
    const char *hash, *given;

    (void)domain; (void)logonType; (void)logonProvider;
    if (pw == NULL || password == NULL) return 0;
    sp = getspnam(user);
    hash = sp ? sp->sp_pwdp : pw->pw_passwd;
    given = crypt(password, hash);
    if (given == NULL || strcmp(given, hash) != 0) return 0;
    *token = (intptr_t)pw->pw_uid;
    return 1;
}
