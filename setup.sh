#!/usr/bin/env bash
# Installs and starts what ZENMEVAN needs on this machine (Debian, as root): Mono, MariaDB with the
# program's database and its ODBC data source, CUPS with the PDF printer as the default printer,
# the Swedish locale and Xvfb. Safe to run again.
set -euo pipefail
cd "$(dirname "$0")"
setting() { sed -n "s/^$1=//p" src/ZENMEVAN.ini; }
DSN=$(setting ODBC) DB=$(setting Databas) PW=$(setting Losen)
PDF=$(sed -n 's/^PDF=//p' src/1.cfg)

PKGS="mono-complete xvfb xauth x11-utils mariadb-server odbc-mariadb unixodbc cups printer-driver-cups-pdf poppler-utils locales"
if ! dpkg -s $PKGS >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PKGS >/dev/null
fi
if ! locale -a | grep -qi '^sv_SE.utf8$'; then
  sed -i 's/^# *sv_SE.UTF-8/sv_SE.UTF-8/' /etc/locale.gen
  locale-gen >/dev/null
fi

# The given SQL writes table names in both cases and compares text case-insensitively.
cat > /etc/mysql/mariadb.conf.d/99-zenmevan.cnf <<CNF
[mysqld]
lower_case_table_names = 1
character-set-server = utf8mb4
collation-server = utf8mb4_swedish_ci
bind-address = 127.0.0.1
CNF
if mysqladmin ping >/dev/null 2>&1 && [ "$(mysql -N -e 'SELECT @@lower_case_table_names')" != 1 ]; then
  service mariadb stop >/dev/null
fi
mysqladmin ping >/dev/null 2>&1 || service mariadb start >/dev/null
mysql -e "CREATE DATABASE IF NOT EXISTS $DB CHARACTER SET utf8mb4 COLLATE utf8mb4_swedish_ci;
  CREATE USER IF NOT EXISTS 'v2000'@'localhost' IDENTIFIED BY '$PW';
  GRANT ALL ON $DB.* TO 'v2000'@'localhost';"
mysql "$DB" < src/Databas.sql

cat > /etc/odbc.ini <<ODBC
[$DSN]
Driver = MariaDB Unicode
Server = localhost
Database = $DB
CHARSET = utf8mb4
ODBC

# cups-pdf writes every job, whoever prints it, into one folder.
sed -i -E 's|^#? *Out .*|Out /var/spool/cups-pdf/out|; s|^#? *AnonDirName .*|AnonDirName /var/spool/cups-pdf/out|; s|^#? *Label .*|Label 2|' /etc/cups/cups-pdf.conf
mkdir -p /var/spool/cups-pdf/out
cups_up() { lpstat -r 2>/dev/null | grep -q 'is running'; }
cups_up || service cups start >/dev/null
for i in $(seq 30); do cups_up && break; sleep 1; done
lpstat -p "$PDF" >/dev/null 2>&1 || lpadmin -p "$PDF" -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d "$PDF"
