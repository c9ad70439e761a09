#!/bin/bash
# Starts, on this machine, what JalvaFen calls outside itself (README, "Servers and stand-ins"):
#  - /etc/hosts entries that point the host names the code calls (licence servers, update/news
#    pages, default SMTP servers, the tax authority's taxpayer look-up) at 127.0.0.1;
#  - mysqldump.exe / MySql.exe: Debian's mariadb-client under the names backup.vb runs, in
#    /opt/jalvafen/mysql (eLoad.ini PATH3 = /opt/jalvafen/mysql or /opt/jalvafen/mysql/);
#  - CUPS with a cups-pdf queue "PDF" as the default printer (PDFs land in ~/PDF);
#  - an SMTP sink (python3-aiosmtpd) on 127.0.0.1:25 and :587, keeping mail in $DATA/maildir;
#  - the stand-ins of stubs/servers (e-invoicing service :8088, licence server :8080, card-terminal
#    agent :8085, taxpayer look-up :80), keeping what they are sent in $DATA.
# Usage: stubs/servers/start.sh [PROGRAM_DIR]   (the folder JalvaFen.exe runs in; default
# src/bin/Debug/net48; the card-terminal agent lays its vouchers there). Safe to run again.
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
ROOT="$(cd "$HERE/../.." && pwd)"
PROG="${1:-$ROOT/src/bin/Debug/net48}"
DATA="${JF_SERVERS_DATA:-/tmp/jalvafen-servers}"
mkdir -p "$DATA" "$PROG"
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
pkg() { dpkg -s "$1" >/dev/null 2>&1 || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "$1" >/dev/null; }; }

# Host names the code calls.
for h in licencias.example licencias2.example www.softwarerest.example www.softwarehouse.example \
         www.vendor.example updates.vendor.example www.posvendor.example mail.cantv.net smpt.gmail.com \
         contribuyente.seniat.gob.ve; do
  grep -qE "^127\.0\.0\.1[[:space:]]+$h\$" /etc/hosts || echo "127.0.0.1 $h" >> /etc/hosts
done

# The backup tools under the names the code uses: backup.vb checks File.Exists(RserverDBmysql &
# "mysqldump.exe"), RserverDBmysql being PATH3 with a "\" added when it has none, and Mono's
# Process.Start turns that "\" into "/"; so each tool stands under the plain name and both "\" names.
pkg mariadb-client
mkdir -p /opt/jalvafen/mysql
for t in mysqldump:mysqldump.exe mysql:MySql.exe; do
  for n in "/opt/jalvafen/mysql/${t#*:}" "/opt/jalvafen/mysql/\\${t#*:}" "/opt/jalvafen/mysql\\${t#*:}"; do
    ln -sf "$(command -v "${t%%:*}")" "$n"
  done
done

# SMTP sink.
pkg python3-aiosmtpd
mkdir -p "$DATA/maildir/tmp" "$DATA/maildir/new" "$DATA/maildir/cur"
for port in 25 587; do
  listening $port || (setsid /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$port" -c aiosmtpd.handlers.Mailbox "$DATA/maildir" \
                        >"$DATA/smtp$port.log" 2>&1 < /dev/null &)
done

# The server stand-ins.
EXE="$HERE/bin/Debug/net48/JalvaFen.Servers.exe"
if [ ! -e "$EXE" ] || [ -n "$(find "$HERE" -maxdepth 1 -name '*.vb*' -newer "$EXE")" ]; then
  dotnet build "$HERE/Servers.vbproj" -nologo -v q
fi
if ! listening 8088; then
  (cd "$DATA" || exit 1; setsid mono "$EXE" --datos "$DATA" --programa "$PROG" >"$DATA/servers.log" 2>&1 < /dev/null &)
fi

# CUPS with the PDF queue.
pkg cups; pkg printer-driver-cups-pdf
pgrep -x cupsd >/dev/null || cupsd </dev/null >/dev/null 2>&1
for i in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd || echo "CUPS: no PDF queue"
lpadmin -d PDF || true

for i in $(seq 1 40); do listening 8088 && listening 8085 && listening 8080 && listening 25 && break; sleep 0.5; done
listening 8088 && listening 8085 && listening 8080 && listening 25 && echo "stand-ins ready (data in $DATA)"
