#!/usr/bin/env bash
# Starts or stops what the tests and the program need: a throwaway PostgreSQL cluster on 127.0.0.1
# loaded with the data library's schema, and the web service / feed stand-in.
#   scripts/services.sh start | stop
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
run=/tmp/brametro-run
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
PGPORT=${BRAMETRO_PGPORT:-54329}
WSPORT=${BRAMETRO_WSPORT:-8765}
case "$1" in
start)
  "$0" stop >/dev/null 2>&1 || true
  mkdir -p $run && chmod 777 $run
  su postgres -s /bin/sh -c "$pgbin/initdb -D $run/pg -A trust -U postgres >/dev/null"
  su postgres -s /bin/sh -c "$pgbin/pg_ctl -D $run/pg -o '-c listen_addresses=127.0.0.1 -p $PGPORT -k $run' -l $run/pg.log -w start >/dev/null"
  psql -h 127.0.0.1 -p $PGPORT -U postgres -q -c "CREATE ROLE brametro LOGIN PASSWORD 'brametro'" -c 'CREATE DATABASE "BrameTro" OWNER brametro'
  [ -f "$root/001_BrameTroDataData/sql/schema.sql" ] && psql -h 127.0.0.1 -p $PGPORT -U brametro -d BrameTro -q -v ON_ERROR_STOP=1 -f "$root/001_BrameTroDataData/sql/schema.sql" >/dev/null
  # nohup execs mono, so the pid recorded is mono's own and stop ends it.
  [ -f "$root/stubs/WebServiceStandIn/bin/Debug/net48/WebServiceStandIn.exe" ] && { cd "$root/stubs/WebServiceStandIn/bin/Debug/net48"; nohup mono WebServiceStandIn.exe $WSPORT >$run/standin.log 2>&1 & echo $! >$run/standin.pid; cd "$root"; } || true
  for i in $(seq 1 50); do grep -q "listening" $run/standin.log 2>/dev/null && break; sleep 0.2; done
  ;;
stop)
  [ -f $run/standin.pid ] && kill "$(cat $run/standin.pid)" 2>/dev/null || true
  rm -f $run/standin.pid
  [ -d $run/pg ] && su postgres -s /bin/sh -c "$pgbin/pg_ctl -D $run/pg -m fast stop" >/dev/null 2>&1 || true
  rm -rf $run/pg
  ;;
esac
