#!/usr/bin/env bash
# Installs on first use and starts, each only if not running, what WebDomotic needs here:
# PostgreSQL with the WebDomotic database (SQL Server's stand-in), the relay card's stand-in,
# fastcgi-mono-server4 behind nginx (IIS's stand-in) and, where DISPLAY is unset, Xvfb :99.
set -e
racine=$(cd "$(dirname "$0")/.." && pwd)
mkdir -p /tmp/webdomotic

manque=""
command -v mono >/dev/null || manque="$manque mono-complete"
[ -x /usr/lib/postgresql/15/bin/postgres ] || manque="$manque postgresql"
command -v nginx >/dev/null || manque="$manque nginx"
command -v fastcgi-mono-server4 >/dev/null || manque="$manque mono-fastcgi-server4"
command -v Xvfb >/dev/null || manque="$manque xvfb"
command -v curl >/dev/null || manque="$manque curl"
if [ -n "$manque" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $manque >/dev/null
fi

# PostgreSQL : rôle sa (le mot de passe que nomme ConnexionBase), base WebDomotic et son schéma
pg_lsclusters -h | grep -q online || pg_ctlcluster 15 main start
psql_pg() { su postgres -c "psql -qtAX -c \"$1\""; }
[ "$(psql_pg "SELECT 1 FROM pg_roles WHERE rolname='sa'")" = 1 ] || psql_pg "CREATE ROLE sa LOGIN PASSWORD '<password>'"
if [ "$(psql_pg "SELECT 1 FROM pg_database WHERE datname='WebDomotic'")" != 1 ]; then
  psql_pg 'CREATE DATABASE \"WebDomotic\" OWNER sa'
  PGPASSWORD='<password>' psql -q -h localhost -U sa -d WebDomotic -f "$racine/002_BiblioBase/src/WebDomotic.sql"
fi

# La carte relais : pseudo-terminal lié à /tmp/webdomotic/COM1
if ! pgrep -f stubs/carte/carte.py >/dev/null; then
  rm -f /tmp/webdomotic/COM1
  nohup python3 "$racine/stubs/carte/carte.py" >/tmp/webdomotic/carte.log 2>&1 &
  for i in $(seq 50); do [ -e /tmp/webdomotic/COM1 ] && break; sleep 0.1; done
fi

# Le service web : fastcgi-mono-server4 derrière nginx, http://localhost:8080/Service1.asmx
if ! pgrep -f fastcgi-mono-server4 >/dev/null; then
  nohup fastcgi-mono-server4 "/applications=/:$racine/008_WebService1/src" /socket=tcp:127.0.0.1:9000 >/tmp/webdomotic/fastcgi.log 2>&1 &
fi
pgrep -x nginx >/dev/null || nginx -p "$racine/" -c stubs/nginx.conf
if [ -f "$racine/008_WebService1/src/bin/WebService1.dll" ]; then
  for i in $(seq 120); do curl -sf -o /dev/null "http://localhost:8080/Service1.asmx?WSDL" && break; sleep 1; done
fi

# Un affichage
if [ -z "$DISPLAY" ] && ! pgrep -f "Xvfb :99" >/dev/null; then
  nohup Xvfb :99 -screen 0 1024x768x24 >/tmp/webdomotic/xvfb.log 2>&1 &
  sleep 1
fi
