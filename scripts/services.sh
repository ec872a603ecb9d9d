#!/usr/bin/env bash
# Starts and stops what the programs and the tests need on this machine:
#  - MariaDB on 127.0.0.1:3307 (data outside the repo), holding the company database sys_empresa
#    (database/schema.sql + seed.sql) and the licence database gerencie (database/licencias.sql: always refuses);
#  - the SQL Server stand-in (stubs/sqlserver) on 127.0.0.1:1433, which hands each statement to MariaDB;
#  - the e-invoicing web API stand-in (stubs/einvoice) on 127.0.0.1:8585;
#  - the local Firebird catalogues out/firebird/gerencie.gdb and sys_apolo.gdb (database/catalogo.sql), and the
#    names under out/ by which the programs' Windows-style paths (<exe dir>\..\firebird\...) reach them and the
#    Firebird client library.
# Usage: scripts/services.sh start|reset|reload|stop|env  (start loads the databases when their files changed; reset and
#        reload always: reload only reloads the databases and catalogues of running services)
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
RUN=${SUITE_RUN:-/tmp/suite-run}
OUT=$ROOT/out
FBDIR=$(ls -d /usr/lib/*/firebird/3.0 2>/dev/null | head -n1)
FBLIB=$(ls /usr/lib/*/libfbclient.so.2 2>/dev/null | head -n1)
STUB=$OUT/stubs/sqlserver/SqlServerStub.exe
FOLDERS="configuracion bradevex almacen nomina seguridad contabilidad facturacion talentohumano"
SQL="mysql --protocol=socket -S $RUN/mysql.sock -uroot --default-character-set=utf8mb4"

# The embedded engine's root: the system one, but in Classic mode, so that several processes (a program and a test,
# or two programs) can open the same catalogue at once, as on the programs' Windows machines.
firebird_root() {
  mkdir -p "$RUN/firebird"
  for e in "$FBDIR"/*; do [ "$(basename "$e")" = firebird.conf ] || ln -sfn "$e" "$RUN/firebird/"; done
  echo "ServerMode = Classic" >"$RUN/firebird/firebird.conf"
  mkdir -p "$RUN/firebird-lock"
}

env_lines() {
  firebird_root
  echo "export FIREBIRD=$RUN/firebird FIREBIRD_LOCK=$RUN/firebird-lock"
  echo "export LANG=es_CO.UTF-8"
  echo "export MONO_IOMAP=all"
  echo "export PATH=$ROOT/stubs/bin:\$PATH"
}

start_mariadb() {
  mkdir -p "$RUN/mysql"
  if [ ! -d "$RUN/mysql/mysql" ]; then
    mysql_install_db --user=root --datadir="$RUN/mysql" --auth-root-authentication-method=normal >"$RUN/install.log" 2>&1
  fi
  if ! $SQL -e 'SELECT 1' >/dev/null 2>&1; then
    (mysqld --user=root --datadir="$RUN/mysql" --socket="$RUN/mysql.sock" --port=3307 --bind-address=127.0.0.1 \
      --lower_case_table_names=1 --sql-mode='' --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
      --pid-file="$RUN/mysql.pid" --log-error="$RUN/mysql.err" >/dev/null 2>&1 &)
    for _ in $(seq 60); do $SQL -e 'SELECT 1' >/dev/null 2>&1 && break; sleep 0.5; done
  fi
  $SQL -e "CREATE USER IF NOT EXISTS 'suite'@'127.0.0.1' IDENTIFIED BY 'suite'; GRANT ALL ON *.* TO 'suite'@'127.0.0.1';
           CREATE USER IF NOT EXISTS 'suite'@'localhost' IDENTIFIED BY 'suite'; GRANT ALL ON *.* TO 'suite'@'localhost';"
}

load_databases() {
  # reload only when the files changed since the last load (several runs may share the running services)
  local sum
  sum=$(cat "$ROOT"/database/*.sql | md5sum)
  if [ "${1:-}" != force ] && [ "$sum" = "$(cat "$RUN/loaded.md5" 2>/dev/null)" ]; then return; fi
  $SQL -e "DROP DATABASE IF EXISTS sys_empresa; CREATE DATABASE sys_empresa; DROP DATABASE IF EXISTS gerencie;"
  $SQL sys_empresa < "$ROOT/database/schema.sql"
  $SQL sys_empresa < "$ROOT/database/seed.sql"
  $SQL < "$ROOT/database/licencias.sql"
  echo "$sum" >"$RUN/loaded.md5"
}

make_catalogues() {
  firebird_root
  mkdir -p "$OUT/firebird/Firebird_x64" "$OUT/firebird/Firebird_x86"
  for db in gerencie sys_apolo; do
    [ "${1:-}" != force ] && [ -f "$OUT/firebird/$db.gdb" ] && continue
    rm -f "$OUT/firebird/$db.gdb"
    { echo "CREATE DATABASE '$OUT/firebird/$db.gdb' USER 'SYSDBA' PASSWORD 'masterkey' DEFAULT CHARACTER SET UTF8;"
      cat "$ROOT/database/catalogo.sql"; } | FIREBIRD=$RUN/firebird FIREBIRD_LOCK=$RUN/firebird-lock isql-fb -q >/dev/null
  done
  for arch in x64 x86; do ln -sf "$FBLIB" "$OUT/firebird/Firebird_$arch/fbembed.dll"; done
  cp "$ROOT/database/config.ini" "$OUT/firebird/config.ini"   # the logins of 001, 003, 010 read the architecture from it
  # 010 writes its e-invoices under C:\facturas (c:\facturas too): under Mono, a folder "C:" in its working folder
  mkdir -p "$OUT/facturacion/C:/facturas" && ln -sfn "C:" "$OUT/facturacion/c:"
  # <exe dir>\..\firebird\X is, on Linux, the file named "<folder>\..\firebird\X" in out/: point it at out/firebird/X.
  for f in $FOLDERS; do
    for x in gerencie.gdb sys_apolo.gdb config.ini 'Firebird_x64\fbembed.dll' 'Firebird_x86\fbembed.dll'; do
      ln -sfn "firebird/${x//\\//}" "$OUT/$f\\..\\firebird\\$x"
    done
    # the connection dialogs of 002/007 name the catalogue and client beside the exe, in the older layout
    ln -sfn firebird/sys_apolo.gdb "$OUT/$f\\SYS_APOLO.GDB"
    ln -sfn firebird/Firebird_x64/fbembed.dll "$OUT/$f\\Firebird-2.5_x64\\fbembed.dll"
    # the update check downloads into <exe dir>\actualizacion and hands that path to the updater on its command line,
    # where Mono's argument parsing drops the backslash: "<exe dir>actualizacion" names the same folder
    mkdir -p "$OUT/$f/actualizacion" && ln -sfn "$f/actualizacion" "$OUT/${f}actualizacion"
  done
}

start_stub() {
  if [ -f "$RUN/stub.pid" ] && kill -0 "$(cat "$RUN/stub.pid")" 2>/dev/null; then return; fi
  [ -f "$STUB" ] || { echo "services.sh: $STUB is not built (dotnet build stubs/sqlserver)" >&2; return 1; }
  SQLSTUB_MYSQL="Server=127.0.0.1;Port=3307;User ID=suite;Password=suite" \
    nohup mono "$STUB" >"$RUN/stub.log" 2>&1 &
  echo $! >"$RUN/stub.pid"
  for _ in $(seq 60); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && return; sleep 0.5; done
  echo "services.sh: the SQL Server stand-in did not start, see $RUN/stub.log" >&2; return 1
}

start_einvoice() {  # the e-invoicing web API stand-in on 127.0.0.1:8585 (010); token and NIT as the seed holds them
  local exe=$OUT/stubs/einvoice/EInvoiceStub.exe
  if [ -f "$RUN/einvoice.pid" ] && kill -0 "$(cat "$RUN/einvoice.pid")" 2>/dev/null; then return; fi
  [ -f "$exe" ] || return 0
  nohup mono "$exe" --token token-de-pruebas-010 --nit 900000001-2 --port 8585 --dir "$RUN/einvoice" >"$RUN/einvoice.log" 2>&1 &
  echo $! >"$RUN/einvoice.pid"
}

case "${1:-}" in
  start) start_mariadb; load_databases; make_catalogues; start_stub; start_einvoice; echo "services started" ;;
  reload) load_databases force; make_catalogues force ;;
  reset) start_mariadb; load_databases force; make_catalogues force; start_stub; start_einvoice; echo "services started afresh" ;;
  stop)
    for p in stub einvoice; do [ -f "$RUN/$p.pid" ] && kill "$(cat "$RUN/$p.pid")" 2>/dev/null || true; rm -f "$RUN/$p.pid"; done
    $SQL -e 'SHUTDOWN' 2>/dev/null || true; echo "services stopped" ;;
  env) env_lines ;;
  *) echo "usage: $0 start|reset|reload|stop|env" >&2; exit 2 ;;
esac
