#!/usr/bin/env bash
# Installs what the program needs (Debian's packages) when missing, starts MariaDB and creates its user.
# Usage: scripts/setup.sh [fresh] DELFIN_DB COMPANY_DB   (fresh drops and recreates both databases)
set -euo pipefail
export LC_ALL=C  # the schema files load in name order
cd "$(dirname "$0")/.."
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb"
command -v mariadb >/dev/null || need="$need mariadb-server"
[ -e /usr/share/fonts/truetype/liberation/LiberationSans-Bold.ttf ] || need="$need fonts-liberation"  # Arial's metrics
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
[ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql --datadir=/var/lib/mysql >/dev/null
if ! mariadb-admin -uroot ping >/dev/null 2>&1; then
  (setsid mysqld_safe --user=mysql >/tmp/mysqld_safe.log 2>&1 &)
  for i in $(seq 1 120); do mariadb-admin -uroot ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
# The program leaves many connections open (as it did with Jet): allow plenty.
mariadb -uroot -e "SET GLOBAL max_connections=4000;
  CREATE USER IF NOT EXISTS 'ventaruta'@'localhost' IDENTIFIED BY 'ventaruta';
  CREATE USER IF NOT EXISTS 'ventaruta'@'127.0.0.1' IDENTIFIED BY 'ventaruta';
  GRANT ALL ON *.* TO 'ventaruta'@'localhost'; GRANT ALL ON *.* TO 'ventaruta'@'127.0.0.1';"
fresh=no; [ "${1:-}" = fresh ] && { fresh=yes; shift; }
delfin=${1:-delfin}; company=${2:-ventaruta}
if [ $fresh = yes ]; then mariadb -uroot -e "DROP DATABASE IF EXISTS \`$delfin\`; DROP DATABASE IF EXISTS \`$company\`;"; fi
if ! mariadb -uroot -e "USE \`$delfin\`" 2>/dev/null; then
  mariadb -uroot -e "CREATE DATABASE \`$delfin\` CHARACTER SET utf8mb4; CREATE DATABASE IF NOT EXISTS \`$company\` CHARACTER SET utf8mb4;"
  for f in src/Database/*.sql; do
    case "$(basename "$f")" in delfin*) db=$delfin ;; *) db=$company ;; esac
    { echo "SET @company_db='$company';"; cat "$f"; } | mariadb -uroot --default-character-set=utf8mb4 "$db"
  done
fi
