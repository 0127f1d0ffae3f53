#!/bin/bash
# AP611's one script. `bash run.sh test`: installs what is missing, starts PostgreSQL and Xvfb,
# builds and runs the tests. `bash run.sh start`: starts the program with its database.
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=C.UTF-8
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! ls /usr/lib/postgresql/*/bin/initdb >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-devel libmono-system-windows-forms4.0-cil xvfb fonts-wqy-microhei postgresql >/dev/null
  service postgresql stop >/dev/null 2>&1 || true  # the package's own cluster; the one below serves AP611
fi
PGDATA=/tmp/ap611-pgdata
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | tail -1)
if ! pg_isready -q -h localhost; then  # a fresh cluster: one left by a killed server may hold stale lock files
  rm -rf $PGDATA; install -d -o postgres $PGDATA
  su postgres -c "$PGBIN/initdb -D $PGDATA -A trust -U postgres -E UTF8" >/dev/null
  su postgres -c "$PGBIN/pg_ctl start -w -D $PGDATA -l $PGDATA/log -o '-k $PGDATA -c listen_addresses=localhost'" >/dev/null
fi
PSQL="psql -h localhost -U postgres -q -v ON_ERROR_STOP=1"
newdb() { $PSQL -c "drop database if exists $1" -c "create database $1"; $PSQL -d $1 -f src/schema.sql -f src/sample.sql; }
if [ -z "$DISPLAY" ]; then  # Xvfb on a free display, whose number it writes to the pipe read on fd 3
  exec 3< <(Xvfb -displayfd 1 -screen 0 1024x768x24 2>/dev/null)
  read -r n <&3; export DISPLAY=:$n
fi
case "$1" in
  test)
    newdb ap611_test
    dotnet build tests -v q -nologo
    BIN=tests/bin/Debug/net48
    cp -r "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/3.16.3/tools/. $BIN/
    mono $BIN/nunit3-console.exe $BIN/AP611.Tests.exe --inprocess --noresult ;;
  start)
    $PSQL -lqt | cut -d'|' -f1 | grep -qw ap611 || newdb ap611
    dotnet build src -v q -nologo
    mono src/bin/Debug/net48/AP611.exe ;;
  *)
    echo "usage: bash run.sh test|start" >&2; exit 2 ;;
esac
