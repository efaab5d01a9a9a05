#!/usr/bin/env bash
# AKsxt: build, start and test under Mono, with the stand-ins in stubs/.
#   ./aksxt.sh build   builds the program, the stand-ins and the tests
#   ./aksxt.sh start   PostgreSQL + the exam server stand-in, then the program (xvfb-run without a display)
#   ./aksxt.sh test    builds everything, starts the hosts on a fresh database and runs the tests
#   ./aksxt.sh stop    stops PostgreSQL and the exam server
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=${AKSXT_RUN:-/tmp/aksxt-run}
PGPORT=5433
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
OUT=$ROOT/src/bin/Debug/net48
export MONO_IOMAP=all FONTCONFIG_FILE=$ROOT/fonts.conf  # fonts.conf: 宋体 and SimSun as WenQuanYi Zen Hei

build() {
  for p in stubs/Regsvr32 stubs/explorer stubs/cliset stubs/ExamServer src tests; do
    [ -d "$ROOT/$p" ] && dotnet build "$ROOT/$p" -nologo -v q -clp:ErrorsOnly
  done
  chmod +x "$ROOT"/stubs/bin/*.exe
}

pg() { runuser -u postgres -- "$@"; }
psql_su() { pg "$PGBIN/psql" -X -q -v ON_ERROR_STOP=1 -h "$RUN" -p $PGPORT -U postgres "$@"; }

db() {  # $1 = fresh: load the schema and sample data again
  mkdir -p "$RUN" && chown postgres "$RUN"
  if [ ! -f "$RUN/pg/PG_VERSION" ]; then
    pg "$PGBIN/initdb" -D "$RUN/pg" -U postgres --auth-local=trust --auth-host=scram-sha-256 -E UTF8 --locale=C.UTF-8 >/dev/null
  fi
  if ! pg "$PGBIN/pg_ctl" -D "$RUN/pg" status >/dev/null 2>&1; then
    pg "$PGBIN/pg_ctl" -D "$RUN/pg" -l "$RUN/pg.log" -w -o "-p $PGPORT -k $RUN -c listen_addresses=127.0.0.1" start >/dev/null
  fi
  local have; have=$(psql_su -tAc "SELECT 1 FROM pg_database WHERE datname='aksxt'")
  if [ "${1:-}" = fresh ] || [ "$have" != 1 ]; then
    psql_su -c "DROP DATABASE IF EXISTS aksxt WITH (FORCE)" \
      -c "DO \$\$BEGIN IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname='aksxt') THEN CREATE ROLE aksxt LOGIN PASSWORD 'aksxt'; END IF; END\$\$" \
      -c "CREATE DATABASE aksxt OWNER aksxt"
    psql_su -d aksxt -c "SET ROLE aksxt" -f "$ROOT/db/schema.sql" -f "$ROOT/db/sample.sql"
  fi
}

server() {
  pkill -f ExamServer.dll 2>/dev/null || true
  cp "$ROOT/stubs/ExamServer/ExamServer.ini" "$RUN/ExamServer.ini"
  dotnet "$ROOT/stubs/ExamServer/bin/Debug/net10.0/ExamServer.dll" "$RUN/ExamServer.ini" > "$RUN/examserver.log" 2>&1 &
  for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && return; sleep 0.2; done
  echo "exam server did not start, see $RUN/examserver.log" >&2; exit 1
}

stop() {
  pkill -f ExamServer.dll 2>/dev/null || true
  [ -f "$RUN/pg/PG_VERSION" ] && pg "$PGBIN/pg_ctl" -D "$RUN/pg" -m fast stop >/dev/null 2>&1 || true
}

# Mono starts a managed .exe found on PATH by its bare name, so the program runs from stubs/bin,
# where the Regsvr32.exe and explorer.exe stand-ins are.
program() {
  cd "$ROOT/stubs/bin"
  export PATH="$ROOT/stubs/bin:$PATH"
  if [ -n "${DISPLAY:-}" ]; then mono "$OUT/AKsxt.exe"; else xvfb-run -a -s "-screen 0 1280x1024x24" mono "$OUT/AKsxt.exe"; fi
}

case "${1:-}" in
  build) build ;;
  start) build; db; server; program ;;
  test)
    build; db fresh; server
    trap stop EXIT
    cd "$ROOT/stubs/bin"; export PATH="$ROOT/stubs/bin:$PATH"
    export AKSXT_SERVER_INI="$RUN/ExamServer.ini"
    rc=0
    xvfb-run -a -s "-screen 0 1280x1024x24" mono "$ROOT/tests/bin/Debug/net48/xunit.console.exe" "$ROOT/tests/bin/Debug/net48/AKsxt.Tests.exe" \
      -parallel none -noshadow -noappdomain "${@:2}" | tee "$RUN/tests.log" || rc=$?
    # The plain closing line: N passed, N failed.
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$RUN/tests.log" |
      while read -r t e f s; do echo "$((t - e - f - s)) passed, $((e + f)) failed, $s skipped"; done
    exit $rc ;;
  stop) stop ;;
  *) sed -n '2,7p' "$0"; exit 2 ;;
esac
