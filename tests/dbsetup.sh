#!/bin/bash
# Member databases on an ODBC DSN (send-setting types 40 MySQL and 50 PostgreSQL) for the tests and
# for trying the program by hand: starts MariaDB and PostgreSQL on this machine, makes database
# "bitmail", user "bitmail" (password "bitmail") and a table "members" of a few members in each, and
# the system DSNs BitMailMySQL and BitMailPgSQL in /etc/odbc.ini (unixODBC; drivers from Debian's
# odbc-mariadb and odbc-postgresql; BoolsAsChar=0 gives PostgreSQL's booleans as Booleans, not "1"/"0").
# Run as root; running it again starts afresh.
# Needs the packages: mariadb-server odbc-mariadb unixodbc postgresql odbc-postgresql
set -e
service mariadb start >/dev/null
service postgresql start >/dev/null

members="CREATE TABLE members (ID INTEGER PRIMARY KEY, send BOOLEAN NOT NULL DEFAULT FALSE, email VARCHAR(255), uname VARCHAR(255));
INSERT INTO members VALUES (1, TRUE, 'taro@example.test', 'Taro'), (2, FALSE, 'hanako@docomo.ne.jp', 'Hanako'), (3, TRUE, 'jiro@example.test', 'Jiro');"

mariadb <<EOF
DROP DATABASE IF EXISTS bitmail;
CREATE DATABASE bitmail CHARACTER SET utf8mb4;
CREATE OR REPLACE USER 'bitmail'@'localhost' IDENTIFIED BY 'bitmail';
GRANT ALL ON bitmail.* TO 'bitmail'@'localhost';
USE bitmail;
$members
EOF

cd /
su postgres -c "psql -q" <<EOF
DROP DATABASE IF EXISTS bitmail;
DROP ROLE IF EXISTS bitmail;
CREATE ROLE bitmail LOGIN PASSWORD 'bitmail';
CREATE DATABASE bitmail OWNER bitmail;
EOF
PGPASSWORD=bitmail psql -q -h localhost -U bitmail bitmail <<EOF
$members
EOF

cat > /etc/odbc.ini <<EOF
[BitMailMySQL]
Driver=MariaDB Unicode
Server=localhost
Socket=/run/mysqld/mysqld.sock
Database=bitmail

[BitMailPgSQL]
Driver=PostgreSQL Unicode
Servername=localhost
Port=5432
Database=bitmail
BoolsAsChar=0
EOF
