#!/bin/bash
# Builds the program and its tests, starts what the tests need (Xvfb, MariaDB, PostgreSQL) and runs the tests;
# the published sites are served by the PHP servers that the program starts.
# Prints "N passed, N failed" at the end; exits non-zero when a test fails.
set -u
cd "$(dirname "$0")/.."
ROOT=$(pwd)
RUN=$(mktemp -d /tmp/evvanex-test.XXXXXX)
chmod 755 "$RUN"
cleanup() {
  [ -n "${XVFB_PID:-}" ] && kill "$XVFB_PID" 2>/dev/null
  [ -n "${SMTP_PID:-}" ] && kill "$SMTP_PID" 2>/dev/null
  mariadb-admin --socket="$RUN/run/mysqld.sock" shutdown 2>/dev/null
  pg_ctlcluster 15 main stop 2>/dev/null
  pkill -f "php -S localhost:" 2>/dev/null
}
trap cleanup EXIT

dotnet build tests/EvvaNex.Tests.vbproj -nologo -clp:ErrorsOnly || { echo "build failed"; exit 1; }

# X display for the forms
Xvfb :97 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
XVFB_PID=$!
export DISPLAY=:97

# MariaDB on 127.0.0.1:3306, user appuser/apppass, with room for the pooled connections each test database keeps
if command -v mariadbd >/dev/null; then
  install -d -o mysql -g mysql "$RUN/mysql" "$RUN/run"
  mariadb-install-db --user=mysql --datadir="$RUN/mysql" >/dev/null 2>&1
  mariadbd --user=mysql --datadir="$RUN/mysql" --socket="$RUN/run/mysqld.sock" --port=3306 --bind-address=127.0.0.1 \
    --pid-file="$RUN/run/m.pid" --log-error="$RUN/run/m.err" --max-connections=1000 >/dev/null 2>&1 &
  for i in $(seq 60); do mariadb-admin --socket="$RUN/run/mysqld.sock" ping >/dev/null 2>&1 && break; sleep 0.5; done
  chmod 755 "$RUN/run"
  mariadb --socket="$RUN/run/mysqld.sock" -e "CREATE USER 'appuser'@'localhost' IDENTIFIED BY 'apppass'; CREATE USER 'appuser'@'127.0.0.1' IDENTIFIED BY 'apppass'; GRANT ALL ON *.* TO 'appuser'@'localhost'; GRANT ALL ON *.* TO 'appuser'@'127.0.0.1';"
fi
# PostgreSQL on 127.0.0.1:5432, role appuser/apppass
if command -v pg_ctlcluster >/dev/null; then
  pg_ctlcluster 15 main start 2>/dev/null
  su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='appuser'\"" | grep -q 1 ||
    su postgres -c "psql -q -c \"CREATE ROLE appuser LOGIN CREATEDB PASSWORD 'apppass'\"" >/dev/null
fi

# SMTP server on 127.0.0.1:2525 (aiosmtpd), keeping each message in the Maildir /tmp/evvanex-tests/mail
rm -rf /tmp/evvanex-tests/mail; mkdir -p /tmp/evvanex-tests
/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox /tmp/evvanex-tests/mail >/dev/null 2>&1 &
SMTP_PID=$!

BIN=tests/bin/Debug/net48
export MONO_IOMAP=all
# The stand-ins for cmd.exe and the browsers, which the program starts by name
export PATH="$ROOT/stubs/bin/tools:$PATH"
timeout 1800 mono "$BIN/xunit.console.exe" "$BIN/EvvaNex.Tests.dll" -noshadow -noappdomain -parallel none -xml "$RUN/results.xml"
# The results file decides: Mono may still stumble over a window's finalizer after the last test.
python3 - "$RUN/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find('assembly')
    f = int(a.get('failed')) + int(a.get('errors'))
    print(f"{a.get('passed')} passed, {f} failed, {a.get('skipped')} skipped")
    sys.exit(1 if f or int(a.get('total')) == 0 else 0)
except Exception as e:
    print("0 passed, 1 failed")
    sys.exit(1)
PY
