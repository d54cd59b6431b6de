#!/usr/bin/env bash
# Builds the site and starts the database (PostgreSQL), the ASP.NET host (fastcgi-mono-server4)
# and nginx in front of it; prints the address to open. Run again to restart the site.
# RESEED=1 reloads the schema and seed data into the database.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
SITE_PORT=8787 FCGI_PORT=9787 PG_PORT=5787  # site/web.config names the database port too
PG_BIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
mkdir -p var/home var/tmp var/nginx var/log

# the site: the page's assembly in site/bin, the client libraries from Debian's packages
dotnet build src/App.vbproj -c Release -nologo -v q -clp:"ErrorsOnly;NoSummary"
mkdir -p site/jqueryui/js site/jqueryui/css/cupertino
cp /usr/share/javascript/jquery/jquery.min.js /usr/share/javascript/jquery-ui/jquery-ui.min.js site/jqueryui/js/
cp /usr/share/javascript/jquery-ui-themes/cupertino/jquery-ui.min.css site/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r /usr/share/javascript/jquery-ui-themes/cupertino/images site/jqueryui/css/cupertino/

# the database: a cluster of the project's own, owned by the postgres user
if [ ! -f var/pg/PG_VERSION ]; then
  install -d -o postgres -g postgres var/pg
  runuser -u postgres -- "$PG_BIN/initdb" -D "$ROOT/var/pg" -A trust -U postgres >/dev/null
fi
if ! runuser -u postgres -- "$PG_BIN/pg_ctl" -D "$ROOT/var/pg" status >/dev/null; then
  runuser -u postgres -- "$PG_BIN/pg_ctl" -D "$ROOT/var/pg" -l "$ROOT/var/pg/server.log" -w \
    -o "-h 127.0.0.1 -p $PG_PORT -k $ROOT/var/pg" start >/dev/null
fi
psql_do() { PGOPTIONS="-c client_min_messages=warning" psql -h 127.0.0.1 -p "$PG_PORT" -U postgres -v ON_ERROR_STOP=1 -q "$@"; }
if [ -z "$(psql_do -tAc "SELECT 1 FROM pg_database WHERE datname = 'pharmacy'")" ]; then
  psql_do -c "CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'" -c "CREATE DATABASE pharmacy OWNER pharmacy"
  RESEED=1
fi
if [ "${RESEED:-}" = 1 ]; then
  psql_do -U pharmacy -d pharmacy -f src/db/schema.sql -f src/db/seed.sql
fi

# the ASP.NET host and nginx
for f in var/fcgi.pid var/nginx/nginx.pid; do
  if [ -f "$f" ]; then kill "$(cat "$f")" 2>/dev/null || true; rm -f "$f"; fi
done
sleep 1
HOME=$ROOT/var/home TMPDIR=$ROOT/var/tmp MONO_IOMAP=all nohup fastcgi-mono-server4 \
  --applications=/:"$ROOT/site" --socket=tcp:127.0.0.1:"$FCGI_PORT" >var/log/fastcgi.log 2>&1 &
echo $! >var/fcgi.pid
sed -e "s#@ROOT@#$ROOT#g" -e "s#@SITE_PORT@#$SITE_PORT#g" -e "s#@FCGI_PORT@#$FCGI_PORT#g" site.nginx.conf >var/nginx/nginx.conf
nginx -c "$ROOT/var/nginx/nginx.conf" -p "$ROOT/var/nginx"

URL=http://127.0.0.1:$SITE_PORT
for _ in $(seq 1 60); do
  if curl -fs -o /dev/null "$URL/SignIn.axd"; then echo "Open $URL/SignIn.axd"; exit 0; fi
  sleep 1
done
echo "The site did not answer at $URL; see var/log/fastcgi.log" >&2
exit 1
