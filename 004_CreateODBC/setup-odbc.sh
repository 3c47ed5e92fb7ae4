#!/bin/bash
# Host setup for the Create ODBC Utility on Linux under Mono (the host's part, not the program's).
# 1. Registers FreeTDS (Debian tdsodbc) in /etc/odbcinst.ini as "FreeTDS SQL Server".
# 2. Lists every driver of /etc/odbcinst.ini in Mono's registry as Windows keeps installed drivers:
#    HKLM SOFTWARE\ODBC\ODBCINST.INI\<name>\Driver and SOFTWARE\WOW6432Node\ODBC\ODBCINST.INI\...
# 3. Given DSN SERVER PORT DATABASE, puts that DSN in /etc/odbc.ini (unixODBC reads it, not the
#    registry), pointing FreeTDS at SERVER:PORT, so the program's connection test reaches it.
# Needs root (/etc and Mono's HKLM under /etc/mono/registry). Usage: setup-odbc.sh [DSN SERVER PORT DATABASE]
set -euo pipefail
sDriverName="FreeTDS SQL Server"
sLibDir=$(dirname "$(find /usr/lib -name libtdsodbc.so -print -quit)")

if ! odbcinst -q -d -n "$sDriverName" >/dev/null 2>&1; then
    printf '[%s]\nDescription=FreeTDS for Microsoft SQL Server\nDriver=%s/libtdsodbc.so\n' \
        "$sDriverName" "$sLibDir" | odbcinst -i -d -r >/dev/null
fi

# "name<TAB>driver file" for each driver, a relative file taken from the driver folder.
sDrivers=$(awk -v dir="$sLibDir" '
    /^\[.*\]/ { name = substr($0, 2, length($0) - 2) }
    /^Driver[ \t]*=/ { sub(/^Driver[ \t]*=[ \t]*/, ""); if ($0 !~ /^\//) $0 = dir "/" $0; print name "\t" $0 }
' /etc/odbcinst.ini)
sScript=$(mktemp --suffix=.cs)
{
    echo 'using Microsoft.Win32;'
    while IFS=$'\t' read -r sName sFile; do
        for sHive in 'SOFTWARE\ODBC\ODBCINST.INI' 'SOFTWARE\WOW6432Node\ODBC\ODBCINST.INI'; do
            echo "Registry.LocalMachine.CreateSubKey(@\"$sHive\\$sName\").SetValue(\"Driver\", @\"$sFile\");"
        done
    done <<< "$sDrivers"
    echo 'Registry.LocalMachine.CreateSubKey(@"SOFTWARE\ODBC\ODBCINST.INI").Flush();'
    echo 'Registry.LocalMachine.CreateSubKey(@"SOFTWARE\WOW6432Node\ODBC\ODBCINST.INI").Flush();'
} > "$sScript"
csharp "$sScript"
rm -f "$sScript"

if [ $# -ge 4 ]; then
    odbcinst -u -s -l -n "$1" >/dev/null 2>&1 || true
    printf '[%s]\nDriver=%s\nServer=%s\nPort=%s\nDatabase=%s\nTDS_Version=7.4\nClientCharset=UTF-8\n' \
        "$1" "$sDriverName" "$2" "$3" "$4" | odbcinst -i -s -l -r >/dev/null
fi
