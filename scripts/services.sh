#!/usr/bin/env bash
# Sourced by start.sh and test.sh: MariaDB (stands in for the MySQL server), CUPS with its PDF
# printer (stands in for the printer) and an X display.

# start_db DATADIR PORT DATABASE: a MariaDB on 127.0.0.1:PORT, root / DB_PASSWORD, non-strict sql_mode.
start_db() {
  local dir=$1 port=$2 db=$3
  if ! mariadb-admin --protocol=tcp -h127.0.0.1 -P"$port" -uroot -pDB_PASSWORD ping >/dev/null 2>&1; then
    if [ ! -d "$dir/mysql" ]; then
      mkdir -p "$dir"
      mariadb-install-db --no-defaults --datadir="$dir" --user=root --auth-root-authentication-method=normal >/dev/null
    fi
    rm -f "$dir/sock"  # a server killed without shutdown leaves its socket behind
    mariadbd --no-defaults --datadir="$dir" --socket="$dir/sock" --port="$port" --bind-address=127.0.0.1 \
      --user=root --sql-mode=NO_ENGINE_SUBSTITUTION --pid-file="$dir/pid" >"$dir/log" 2>&1 &
    for _ in $(seq 240); do [ -S "$dir/sock" ] && break; sleep 0.5; done
    mariadb --no-defaults -S "$dir/sock" -uroot -e "ALTER USER 'root'@'localhost' IDENTIFIED BY 'DB_PASSWORD'; ALTER USER 'root'@'127.0.0.1' IDENTIFIED BY 'DB_PASSWORD';" 2>/dev/null || true
  fi
  mariadb --protocol=tcp -h127.0.0.1 -P"$port" -uroot -pDB_PASSWORD -e "CREATE DATABASE IF NOT EXISTS \`$db\`;"
}

start_printer() {
  pgrep -x cupsd >/dev/null || cupsd
  for _ in $(seq 20); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.5; done
  lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd
  lpadmin -d PDF
}

start_display() {
  if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    pgrep -f 'Xvfb :99' >/dev/null || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; }
  fi
}
