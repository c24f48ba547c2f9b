#!/usr/bin/env bash
# Builds the program and its tests, starts a MariaDB on loopback (port 3306,
# lower_case_table_names=1) and an X server with a window manager, runs the tests
# under Mono and ends what it started.
set -u
cd "$(dirname "$0")/.."
dotnet build tests/Kommissionierung.Tests -nologo -v q || exit 1

tmp=$(mktemp -d)
chown mysql: "$tmp" 2>/dev/null
ende() {
  [ -n "${wm:-}" ] && kill "$wm" 2>/dev/null
  [ -n "${xvfb:-}" ] && kill "$xvfb" 2>/dev/null
  [ -n "${db:-}" ] && kill "$db" 2>/dev/null && wait "$db" 2>/dev/null
  rm -rf "$tmp"
}
trap ende EXIT

mariadb-install-db --user=mysql --datadir="$tmp/db" --auth-root-authentication-method=socket >/dev/null || exit 1
mariadbd --user=mysql --datadir="$tmp/db" --socket="$tmp/db.sock" --pid-file="$tmp/db.pid" \
  --bind-address=127.0.0.1 --port=3306 --lower-case-table-names=1 --skip-log-error 2>"$tmp/db.log" &
db=$!
for i in $(seq 60); do mariadb -S "$tmp/db.sock" -e 'SELECT 1' >/dev/null 2>&1 && break; sleep 0.5; done
mariadb -S "$tmp/db.sock" <<SQL || { cat "$tmp/db.log"; exit 1; }
CREATE DATABASE kommissionierung;
CREATE USER 'kommi'@'127.0.0.1' IDENTIFIED BY 'kommi';
GRANT ALL ON kommissionierung.* TO 'kommi'@'127.0.0.1';
SQL
mariadb -S "$tmp/db.sock" kommissionierung < src/Datenbank.sql || exit 1

Xvfb :87 -screen 0 1024x768x24 -nolisten tcp >/dev/null 2>&1 &
xvfb=$!
sleep 1
DISPLAY=:87 openbox >/dev/null 2>&1 &
wm=$!
sleep 1

# The settings file lies where the backslash path in cl_Datei.vb leads under MONO_IOMAP=all.
export EINSTELLUNGEN="/$(grep -o -m1 'Programme[^"]*' src/cl_Datei.vb | tr '\\' /)"
export DISPLAY=:87 LANG=de_DE.UTF-8 MONO_IOMAP=all
konsole=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/*/tools/nunit3-console.exe | tail -n 1)
# One thread for all tests: My.Forms keeps one instance of each form per thread.
mono "$konsole" tests/Kommissionierung.Tests/bin/Debug/net48/Kommissionierung.Tests.dll \
  --inprocess --workers=0 --labels=Before --result="$tmp/ergebnis.xml" "$@"
rc=$?
kopf=$(grep -m1 -o '<test-run [^>]*' "$tmp/ergebnis.xml" 2>/dev/null)
zahl() { printf '%s' "$kopf" | grep -o " $1=\"[0-9]*\"" | grep -o '[0-9]*'; }
[ -n "$kopf" ] && echo "$(zahl passed) passed, $(zahl failed) failed"
exit $rc
