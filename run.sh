#!/usr/bin/env bash
# The suite's commands (see README.md):
#   bash run.sh test     install what is missing, build, start the stand-in and Firebird, run all tests
#   bash run.sh nettraz  start NetTraz (the web-service stand-in first; Firebird too with NETTRAZ_USA_BD=S)
#   bash run.sh monitor  start NetTrazMonitor from NetTraz's folder, so it shows NetTraz's log.txt
#   bash run.sh example  run WsConnector's example against the stand-in
# Both programs run from $NETTRAZ_HOME/app (default ~/nettraz), with their folders beside it.
set -e
root=$(cd "$(dirname "$0")" && pwd)
home=${NETTRAZ_HOME:-$HOME/nettraz}
export LANG=es_AR.UTF-8 MONO_IOMAP=all WS_USER=${WS_USER:-testwservice} WS_PASS=${WS_PASS:-testwservicepass}
ws=https://localhost:${WS_PORT:-8443}/WebService

instalar() {
  local falta=""
  command -v mono >/dev/null || falta="$falta mono-complete"
  command -v xvfb-run >/dev/null || falta="$falta xvfb"
  command -v isql-fb >/dev/null || falta="$falta firebird3.0-server"
  command -v openssl >/dev/null || falta="$falta openssl"
  command -v curl >/dev/null || falta="$falta curl"
  command -v xdg-open >/dev/null || falta="$falta xdg-utils"
  if [ -n "$falta" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $falta >/dev/null
  fi
}

# Writes the first settings of program $1 ($1.ajustes, read by cseAjustesProvider) for this machine;
# once the file exists it is left alone, so what the configuration screens save is kept.
ajustes() {
  local archivo="$home/app/$1.ajustes"; shift
  [ -f "$archivo" ] || printf '%s\n' "$@" > "$archivo"
}

preparar() {
  dotnet build "$root/NetTraz.slnx" -nologo -v q
  mkdir -p "$home"/{app,VentasIN,VentasRTA,VentasBKP,VentasRDO,EventosRTA,EventosBKP,Adicionales}
  cp -r "$root"/002_NetTrazMonitor/src/bin/Debug/net48/* "$home/app/"
  cp -r "$root"/001_NetTraz/src/bin/Debug/net48/* "$home/app/"
  cp -n "$root"/001_NetTraz/data/* "$home/Adicionales/"
  local carpetas="setCarpetaVentasIN=$home/VentasIN/ setCarpetaVentasRTA=$home/VentasRTA/ setCarpetaVentasBKP=$home/VentasBKP/
    setCarpetaVentasRDO=$home/VentasRDO/ setCarpetaEventosRTA=$home/EventosRTA/ SetCarpetaEventosBKP=$home/EventosBKP/
    SetCarpetaAdicionales=$home/Adicionales/"
  ajustes NetTrazMonitor $carpetas
  local bd="SetUsaBaseDeDatos=${NETTRAZ_USA_BD:-N}"
  [ "${NETTRAZ_USA_BD:-N}" = S ] && bd="$bd setConexionDAT=$(bash "$root/001_NetTraz/db/start-db.sh")"
  ajustes NetTraz ${carpetas/setCarpetaVentasRDO/SetCarpetaVentasRDO} $bd \
    setDireccionWS=$ws setUsuarioWS=$WS_USER setPasswordWS=$WS_PASS
  bash "$root/stubs/start-ws.sh"
}

case "$1" in
  test)
    instalar
    bash "$root/stubs/start-ws.sh"
    export NETTRAZ_TEST_DB="$(NETTRAZ_DB=${NETTRAZ_TEST_DB_FILE:-/tmp/nettraz-test/TEST.FDB} bash "$root/001_NetTraz/db/start-db.sh")"
    export NETTRAZ_TEST_WS=$ws
    dotnet build "$root/tests/Tests.slnx" -nologo -v q
    runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net462)/xunit.console.exe
    status=0 salida=$(mktemp)
    for t in WsConnector.Tests NetTraz.Tests NetTrazMonitor.Tests; do
      xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" "$root/tests/$t/bin/Debug/net48/$t.dll" \
        -parallel none -appdomains denied | tee -a "$salida"
      [ "${PIPESTATUS[0]}" = 0 ] || status=1
    done
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$salida" |
      awk '{t+=$1; f+=$2+$3} END {print t-f " passed, " f " failed"}'
    exit $status ;;
  nettraz) instalar; preparar; cd "$home/app"; exec mono NetTraz.exe ;;
  monitor) instalar; preparar; cd "$home/app"; exec mono NetTrazMonitor.exe ;;
  example)
    instalar; bash "$root/stubs/start-ws.sh"
    dotnet build "$root/003_WsConnector/example" -nologo -v q
    mono "$root/003_WsConnector/example/bin/Debug/net48/WsConnectorExample.exe" "$ws" "$WS_USER" "$WS_PASS" 9999999999956 1 ;;
  *) sed -n '2,7p' "$0"; exit 2 ;;
esac
