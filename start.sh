#!/usr/bin/env bash
# Builds the program and starts it as a user of the rental version finds it: beside the exe, db\
# holds the listing program's database file (an empty C11ProDB.mdb serves; only its name is read).
# Arguments are handed on as the listing program's switch, e.g. "ce path/C_WelleNor.csv".
# Also starts what the program talks to (see README): the portal web service stand-in, reached
# through http_proxy; a local FTP server (Debian's pyftpdlib) that the FtpHost setting is pointed
# at; and the browser stand-in on PATH, which records each address in $BROWSER_LOG.
set -euo pipefail
cd "$(dirname "$0")"
root=$(pwd)
portal_user=${PORTAL_USER:-demo}
portal_password=${PORTAL_PASSWORD:-demo1234}
portal_port=${PORTAL_PORT:-18080}
ftp_port=${FTP_PORT:-2121}
export BROWSER_LOG=${BROWSER_LOG:-$root/browser.log}

dotnet build src/WelleNor.vbproj -nologo -v q
dotnet build stubs/PortalService/PortalService.vbproj -nologo -v q
app=src/bin/Debug/net48
ls "$app"/db/*DB.mdb "$app"/B_db/*DB.mdb >/dev/null 2>&1 || { mkdir -p "$app/db"; : > "$app/db/C11ProDB.mdb"; }
sed -i "s|<value>ftp://[^<]*</value>|<value>ftp://127.0.0.1:$ftp_port/</value>|" "$app/WelleNor.exe.config"

# The FTP account is the version's: rentportal for rental, saleportal for sales.
ftp_user=rentportal
case "${1:-}" in
  b*) ftp_user=saleportal ;;
  c*) ;;
  *) ls "$app"/db/B*DB.mdb "$app"/B_db/B*DB.mdb >/dev/null 2>&1 && ! ls "$app"/db/C*DB.mdb >/dev/null 2>&1 && ftp_user=saleportal ;;
esac
mkdir -p "$root/ftp-root"
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$ftp_port" -u "$ftp_user" -P YOUR_FTP_PASSWORD -w -d "$root/ftp-root" >/dev/null 2>&1 &
ftp_pid=$!
mono stubs/PortalService/bin/Debug/net48/PortalService.exe "$portal_port" "$portal_user" "$portal_password" >/dev/null &
portal_pid=$!
trap 'kill $ftp_pid $portal_pid 2>/dev/null' EXIT

export MONO_IOMAP=all http_proxy=http://127.0.0.1:$portal_port PATH=$root/stubs/browser:$PATH
cd "$app"
mono WelleNor.exe "$@"
