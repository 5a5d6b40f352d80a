#!/usr/bin/env bash
# Run as root. Installs what OperateRecord needs (Debian packages), starts PostgreSQL with the databases
# operaterecord (the program's) and operaterecord_test (the tests'), and starts CUPS with its PDF queue as
# the default printer: the stand-in for a real printer. Does only what is missing.
set -e
cd "$(dirname "$0")"
pkgs="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil
  libmono-system-drawing4.0-cil libmono-system-configuration4.0-cil xvfb xauth xdotool fonts-wqy-microhei
  postgresql cups printer-driver-cups-pdf"
dpkg -s $pkgs >/dev/null 2>&1 || {
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $pkgs
}
cluster=$(pg_lsclusters -h | awk '{ print $1, $2; exit }')
# A pid file left by a server that no longer runs can make "status" say running: ask the server itself.
for try in $(seq 30); do pg_isready -q && break; pg_ctlcluster $cluster start || sleep 1; done
pg_isready -q
sql() { su postgres -c "psql -tAc \"$1\""; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname = 'operaterecord'")" = 1 ] ||
  sql "CREATE ROLE operaterecord LOGIN PASSWORD 'operaterecord'"
for db in operaterecord operaterecord_test; do
  [ "$(sql "SELECT 1 FROM pg_database WHERE datname = '$db'")" = 1 ] || su postgres -c "createdb -O operaterecord $db"
  PGPASSWORD=operaterecord PGOPTIONS='-c client_min_messages=warning' psql -q -h localhost -U operaterecord -d $db -f src/schema.sql
done
lpstat -r | grep -qx "scheduler is running" || /usr/sbin/cupsd
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
