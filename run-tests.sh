#!/bin/bash
# Installs what this Debian machine lacks, builds the program and its tests, and runs the tests
# under Mono in a virtual display, with a fresh HOME (registry and per-user data folder), beside the
# MariaDB and PostgreSQL member databases that tests/dbsetup.sh starts.
set -e -o pipefail
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb xauth sqlite3 mariadb-server odbc-mariadb unixodbc postgresql odbc-postgresql; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi
bash tests/dbsetup.sh
dotnet build tests/BitMailPRO9.Tests.vbproj -nologo -v q -clp:ErrorsOnly
out=tests/bin/Debug/net48
export HOME="$(mktemp -d)" MONO_IOMAP=all
timeout 2400 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$out/xunit.console.exe" "$out/BitMailPRO9.Tests.dll" -noshadow -parallel none -nocolor
