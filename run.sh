#!/usr/bin/env bash
# Set-up shared by both commands: the Debian packages, a private MariaDB loaded from
# src/ADBRANCHES.sql, a display (Xvfb when none answers), and stubs/ first on PATH. Then:
#   bash run.sh test          builds the program and runs the tests
#   bash run.sh start [TAG]   builds and starts the program (TAG: a form tag; full access by default)
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
cd "$root"

pkgs="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil
  libmono-system-drawing4.0-cil mariadb-server xvfb xdotool"
missing=$(for p in $pkgs; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
  $sudo apt-get update -qq
  $sudo env DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing
fi

db="$root/.db"
port=3307
mkdir -p "$db"
cat > "$db/my.cnf" <<EOF
[mysqld]
datadir=$db/data
socket=$db/mysqld.sock
pid-file=$db/mysqld.pid
port=$port
bind-address=127.0.0.1
skip-name-resolve
lower_case_table_names=1
$([ "$(id -u)" = 0 ] && echo user=root)
[client]
socket=$db/mysqld.sock
EOF
sql() { mariadb --defaults-file="$db/my.cnf" "$@"; }
db_up() { mariadb-admin --defaults-file="$db/my.cnf" ping >/dev/null 2>&1; }
[ -d "$db/data/mysql" ] || mariadb-install-db --defaults-file="$db/my.cnf" >"$db/install.log"
if ! db_up; then
  setsid /usr/sbin/mariadbd --defaults-file="$db/my.cnf" >"$db/server.log" 2>&1 &
  for _ in $(seq 60); do db_up && break; sleep 0.5; done
fi
if ! sql -e "use adbranches" 2>/dev/null; then
  sql -e "create database adbranches; create user adbranches@'127.0.0.1' identified by 'adbranches';
    grant all on adbranches.* to adbranches@'127.0.0.1';"
  sql adbranches < src/ADBRANCHES.sql
fi
export ADBRANCHES_CSTR="Server=127.0.0.1;Port=$port;Database=adbranches;Uid=adbranches;Pwd=adbranches"

# A display that answers is used (DISPLAY, else the last Xvfb's in .db/display); else Xvfb
# picks a free display number and writes it to .db/display.
[ -n "${DISPLAY:-}" ] || [ ! -s "$db/display" ] || export DISPLAY=":$(cat "$db/display")"
if ! xdotool getdisplaygeometry >/dev/null 2>&1; then
  rm -f "$db/display"
  { setsid Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$db/display" >"$db/xvfb.log" 2>&1 & }
  for _ in $(seq 40); do [ -s "$db/display" ] && break; sleep 0.5; done
  export DISPLAY=":$(cat "$db/display")"
fi
export PATH="$root/stubs:$PATH"

case "${1:-}" in
  test) dotnet test tests ;;
  start)
    dotnet build src -v q -nologo
    tag="<CTYPE>MYSQL</CTYPE><CSTR>$ADBRANCHES_CSTR</CSTR><CID>1</CID><BID>1</BID><UID>ADMIN</UID>"
    tag+="<MDES>Branch Locations</MDES><ACCESS>1111</ACCESS>"
    exec mono src/bin/Debug/net48/ADBRANCHES.exe "${2:-$tag}" ;;
  *) echo "usage: bash run.sh test | start [TAG]" >&2; exit 2 ;;
esac
