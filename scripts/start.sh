#!/usr/bin/env bash
# Starts one program of the suite: scripts/start.sh <folder> (configuracion, bradevex, almacen, nomina, seguridad,
# contabilidad, facturacion, talentohumano, or launcher for 005). Builds it and the stand-ins if needed, starts the services
# (scripts/services.sh), and runs it under Mono on the user's display, or under Xvfb when there is none.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
name=${1:?usage: scripts/start.sh <folder>}
declare -A PROJ=([configuracion]=001_configuracion/src/configuracion.vbproj [bradevex]=002_bradevex/src/bradevex.vbproj
  [almacen]=003_almacen/src/almacen.vbproj [launcher]=005_configuracion/src/configuracion.vbproj
  [nomina]=007_nomina/src/nomina.vbproj [seguridad]=008_seguridad/src/seguridad.vbproj
  [contabilidad]=009_contabilidad/src/contabilidad.vbproj [facturacion]=010_valviza/src/valviza.vbproj
  [talentohumano]=011_systalentohumano/src/systalentohumano.vbproj)
proj=${PROJ[$name]:?unknown program $name}
dotnet build "$ROOT/$proj" -nologo -v:q -clp:ErrorsOnly
# the stand-ins the services and the update check start (SQL Server, e-invoicing API, updater)
if [ "$name" != launcher ]; then
  for s in sqlserver/SqlServerStub einvoice/EInvoiceStub sysactmod/sys_act_mod; do
    dotnet build "$ROOT/stubs/$s.vbproj" -nologo -v:q -clp:ErrorsOnly
  done
  bash "$ROOT/scripts/services.sh" start
fi
eval "$(bash "$ROOT/scripts/services.sh" env)"
dir=$ROOT/out/$name; [ "$name" = launcher ] && dir=$ROOT/out
exe=$(basename "$proj" .vbproj).exe
cd "$dir"
if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe"; fi
