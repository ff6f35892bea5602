#!/usr/bin/env bash
# Starts VREC's stand-ins, leaving running ones alone:
# - the SQL Server: MariaDB (own data folder, 127.0.0.1:13306, case-insensitive names, every login
#   taken) with VREC's schema (src/sql) and the sample rows, behind the TOP adapter on :13307;
# - the printer: CUPS with a cups-pdf printer "PDF" as the default (pages land in ~/PDF);
# - the suite's menu program (stubs/DradariaMeny, built here; the start and test scripts put it
#   in the program folder) and the FTP server of its update (stubs/ftp.sh).
set -e
here=$(cd "$(dirname "$0")" && pwd)
data=/var/tmp/vrec-mariadb
port=13306
sql() { mariadb --protocol=tcp -h127.0.0.1 -P$port -uroot "$@"; }

if ! sql -e "select 1" >/dev/null 2>&1; then
  if [ ! -d "$data/mysql" ]; then
    mkdir -p "$data"; chown mysql:mysql "$data"
    mariadb-install-db --user=mysql --datadir="$data" --skip-test-db >/dev/null
  fi
  mariadbd --user=mysql --datadir="$data" --socket="$data/mysqld.sock" --pid-file="$data/mysqld.pid" \
    --bind-address=127.0.0.1 --port=$port --skip-networking=0 --lower-case-table-names=1 --skip-grant-tables \
    --character-set-server=utf8mb4 --collation-server=utf8mb4_swedish_ci >"$data.log" 2>&1 &
  for i in $(seq 60); do sql -e "select 1" >/dev/null 2>&1 && break; sleep 0.5; done
fi
for f in "$here"/../src/sql/*.sql "$here/sample-data.sql"; do sql < "$f"; done

if ! (exec 3<>/dev/tcp/127.0.0.1/13307) 2>/dev/null; then
  dotnet build "$here/TopAdapter/TopAdapter.vbproj" -nologo -v q -clp:ErrorsOnly >/dev/null
  nohup mono "$here/TopAdapter/bin/Debug/net48/TopAdapter.exe" 13307 $port >/var/tmp/vrec-adapter.log 2>&1 &
  for i in $(seq 40); do (exec 3<>/dev/tcp/127.0.0.1/13307) 2>/dev/null && break; sleep 0.25; done
fi

dotnet build "$here/DradariaMeny/DradariaMeny.vbproj" -nologo -v q -clp:ErrorsOnly >/dev/null
bash "$here/ftp.sh"

if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  (cupsd || /usr/sbin/cupsd) >/dev/null 2>&1
  sleep 1
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
  lpadmin -d PDF
fi
