#!/usr/bin/env bash
# Installs and builds what is missing (scripts/install.sh), then starts PostgreSQL (own cluster, schema and
# sample data on first start), Mono's FastCGI server and nginx.
# PORT (default 8080) is the site's port; FCGI_PORT (default 9000) the FastCGI server's.
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$(pwd); RUN=$ROOT/.run; PORT=${PORT:-8080}; FCGI_PORT=${FCGI_PORT:-9000}
bash scripts/install.sh
PGDATA=${PGDATA:-/var/tmp/pharmacystore-pgdata}; PGBIN=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
mkdir -p "$RUN"
if [ ! -f "$PGDATA/PG_VERSION" ]; then
    install -d -o postgres -g postgres "$PGDATA"
    runuser -u postgres -- "$PGBIN/initdb" -D "$PGDATA" -A trust -U postgres >/dev/null
fi
if ! runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" status >/dev/null 2>&1; then
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -w -l "$PGDATA/server.log" -o "-p 5433 -k /tmp -h 127.0.0.1" start >/dev/null
fi
psql="psql -h 127.0.0.1 -p 5433 -U postgres -v ON_ERROR_STOP=1 -q"
if [ -z "$($psql -tAc "SELECT 1 FROM pg_database WHERE datname = 'pharmacystore'")" ]; then
    $psql -c "CREATE DATABASE pharmacystore"
    $psql -d pharmacystore -f db/schema.sql -f db/sample.sql
fi
pkill -f "fastcgi-mono-server4.*$ROOT/src" || true
[ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null || true
sleep 1
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FCGI_PORT > "$RUN/fastcgi.log" 2>&1 &
sed -e "s|@ROOT@|$ROOT|g" -e "s|@RUN@|$RUN|g" -e "s|@PORT@|$PORT|g" -e "s|@FCGI@|$FCGI_PORT|g" -e "s|@USER@|$(id -un) $(id -gn)|g" scripts/nginx.conf > "$RUN/nginx.conf"
nginx -c "$RUN/nginx.conf"
for i in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break
    sleep 1
done
echo "Open http://127.0.0.1:$PORT/PharmacyStore/QuotationSupplierWise.aspx"
echo "Sign in (stand-in) with UserCode U1, UserName Store Keeper, HoCode H1, StoreCounter ST1"
