#!/usr/bin/env bash
# Starts the web-service STAND-IN (stubs/WsStandIn) in the background at
# https://localhost:$WS_PORT/WebService, unless it already answers there. Its certificate is made
# here for CN=localhost, signed by a local CA that Mono is told to trust (cert-sync --user).
# The WS user and password are WS_USER and WS_PASS; NetTraz's setUsuarioWS/setPasswordWS must match.
set -e
here=$(cd "$(dirname "$0")" && pwd)
state=${WS_STATE:-/tmp/nettraz-ws}
port=${WS_PORT:-8443}
export WS_USER=${WS_USER:-testwservice} WS_PASS=${WS_PASS:-testwservicepass}
curl -sk -o /dev/null "https://localhost:$port/" && exit 0
mkdir -p "$state"
if [ ! -f "$state/server.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=NetTraz stand-in CA" \
    -keyout "$state/ca.key" -out "$state/ca.crt" 2>/dev/null
  openssl req -newkey rsa:2048 -nodes -subj "/CN=localhost" -keyout "$state/server.key" -out "$state/server.csr" 2>/dev/null
  printf 'subjectAltName=DNS:localhost,IP:127.0.0.1\n' > "$state/ext.cnf"
  openssl x509 -req -in "$state/server.csr" -CA "$state/ca.crt" -CAkey "$state/ca.key" -CAcreateserial \
    -days 3650 -extfile "$state/ext.cnf" -out "$state/server.crt" 2>/dev/null
fi
cert-sync --quiet --user "$state/ca.crt"
dotnet build "$here/WsStandIn" -o "$state/bin" -nologo -v q >/dev/null
Kestrel__Certificates__Default__Path="$state/server.crt" Kestrel__Certificates__Default__KeyPath="$state/server.key" \
  nohup dotnet "$state/bin/WsStandIn.dll" --urls "https://localhost:$port" > "$state/ws.log" 2>&1 &
pid=$!
for _ in $(seq 60); do
  curl -sk -o /dev/null "https://localhost:$port/" && exit 0
  kill -0 $pid 2>/dev/null || break; sleep 1
done
echo "the web-service stand-in did not start; see $state/ws.log" >&2; exit 1
