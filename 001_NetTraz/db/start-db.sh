#!/usr/bin/env bash
# Installs Debian's Firebird 3 server when missing, starts it, creates the NetTraz database from
# schema.sql when it does not exist yet, and prints the connection string for setConexionDAT.
# NETTRAZ_DB (default /var/lib/nettraz/NETTRAZ.FDB) is the database file.
set -e
here=$(cd "$(dirname "$0")" && pwd)
db=${NETTRAZ_DB:-/var/lib/nettraz/NETTRAZ.FDB}
if ! command -v isql-fb >/dev/null; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq firebird3.0-server >/dev/null
fi
pgrep -x fbguard >/dev/null || su -s /bin/sh firebird -c "/usr/sbin/fbguard -daemon -forever"
for _ in $(seq 30); do (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null && break; sleep 1; done
pass=$(sed -n 's/^ISC_PASSWORD="\{0,1\}\([^"]*\)"\{0,1\}$/\1/p' /etc/firebird/3.0/SYSDBA.password)
if [ ! -f "$db" ]; then
  mkdir -p "$(dirname "$db")" && chown firebird:firebird "$(dirname "$db")"
  { echo "CREATE DATABASE '127.0.0.1:$db' USER 'SYSDBA' PASSWORD '$pass';"; cat "$here/schema.sql"; } | isql-fb -q -b >&2
fi
echo "ServerType=0;User=SYSDBA;Password=$pass;Dialect=3;Pooling=TRUE;DataSource=127.0.0.1;Database=$db"
