#!/bin/bash
# Sets up the MariaDB server of this machine for the program (run as root; safe to run again):
# server settings, start without systemd, the users the code connects with, then databases
# lannenex and lannenexadministrativo from db/schema.sql, db/routines.sql and db/seed.sql.
# The databases keep their rows between runs; they are dropped and loaded anew when one of
# those files changed since the last load, or when run as "db/setup.sh --reset".
set -e
DIR="$(cd "$(dirname "$0")" && pwd)"
CNF=/etc/mysql/mariadb.conf.d/99-lannenex.cnf
STAMP=/var/lib/mysql/lannenex-db.md5

# Table names are written in any case by the code; GROUP BY with plain columns, quoted numbers
# and TIME compared with '' need a non-strict sql_mode; functions are created by a plain user.
WANT='[mysqld]
lower_case_table_names = 1
sql_mode = NO_ENGINE_SUBSTITUTION
log_bin_trust_function_creators = 1
bind-address = 127.0.0.1'

if ! command -v mysqld >/dev/null; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q mariadb-server mariadb-client
fi

ROOT=(mysql --protocol=socket -uroot)
running() { mysqladmin --protocol=socket -uroot ping >/dev/null 2>&1; }

changed=0
if [ "$(cat "$CNF" 2>/dev/null)" != "$WANT" ]; then
    printf '%s\n' "$WANT" > "$CNF"
    changed=1
fi

if running && [ $changed = 1 ]; then
    service mariadb stop >/dev/null 2>&1 || mysqladmin --protocol=socket -uroot shutdown
    for i in $(seq 60); do running || break; sleep 1; done
fi
if ! running; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    service mariadb start >/dev/null 2>&1 || (nohup mysqld_safe >/dev/null 2>&1 &)
    for i in $(seq 60); do running && break; sleep 1; done
    running || { echo "db/setup.sh: MariaDB did not start" >&2; exit 1; }
fi

# The code's logins: lannenex (all work, both databases), consultas (ClassConexion's timer reads
# ventatmp) and root with a password for the mysqldump backup over TCP (ClassFunciones).
"${ROOT[@]}" <<'SQL'
ALTER USER 'root'@'localhost' IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('YOUR_DB_PASSWORD');
CREATE USER IF NOT EXISTS 'root'@'127.0.0.1' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL PRIVILEGES ON *.* TO 'root'@'127.0.0.1' WITH GRANT OPTION;
CREATE USER IF NOT EXISTS 'lannenex'@'localhost' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'lannenex'@'127.0.0.1' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'lannenex'@'%' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'consultas'@'localhost' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'consultas'@'127.0.0.1' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'consultas'@'%' IDENTIFIED BY 'YOUR_PASSWORD';
SQL

sum="$(cat "$DIR/schema.sql" "$DIR/routines.sql" "$DIR/seed.sql" | md5sum)"
if [ "$1" = "--reset" ] || [ "$(cat "$STAMP" 2>/dev/null)" != "$sum" ]; then
    "${ROOT[@]}" -e "DROP DATABASE IF EXISTS lannenex; DROP DATABASE IF EXISTS lannenexadministrativo;"
fi
"${ROOT[@]}" < "$DIR/schema.sql"
"${ROOT[@]}" < "$DIR/routines.sql"
"${ROOT[@]}" lannenex < "$DIR/seed.sql"
echo "$sum" > "$STAMP"

"${ROOT[@]}" <<'SQL'
GRANT ALL PRIVILEGES ON lannenex.* TO 'lannenex'@'localhost', 'lannenex'@'127.0.0.1', 'lannenex'@'%';
GRANT ALL PRIVILEGES ON lannenexadministrativo.* TO 'lannenex'@'localhost', 'lannenex'@'127.0.0.1', 'lannenex'@'%';
GRANT SELECT ON lannenex.ventatmp TO 'consultas'@'localhost', 'consultas'@'127.0.0.1', 'consultas'@'%';
FLUSH PRIVILEGES;
SQL
echo "db/setup.sh: MariaDB ready on 127.0.0.1:3306, databases lannenex and lannenexadministrativo loaded"
