#!/usr/bin/env bash
# Sets up this machine (Debian 12, as root) for dradaRia: Mono, Xvfb, unixODBC with the two
# drivers under the names the program uses, PostgreSQL with database velralia, the BOM table
# templates and output folders, and the licence server stand-in.
set -euo pipefail
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive

paketler="mono-devel xvfb xauth unixodbc odbc-postgresql libsqliteodbc sqlite3 postgresql xdg-utils fonts-dejavu-core"
if ! dpkg -s $paketler >/dev/null 2>&1; then
  apt-get update -q
  apt-get install -y -q $paketler
fi

# ODBC drivers, registered under the names of the program's connection strings.
surucu=$(mktemp)
cat > "$surucu" <<INI
[PostgreSQL Unicode(x64)]
Description=PostgreSQL ODBC driver (Unicode)
Driver=$(dpkg -L odbc-postgresql | grep '/psqlodbcw.so$' | head -1)

[SQLite3 ODBC Driver]
Description=SQLite3 ODBC driver
Driver=$(dpkg -L libsqliteodbc | grep '/libsqlite3odbc.so$' | head -1)
INI
odbcinst -q -d -n "PostgreSQL Unicode(x64)" >/dev/null 2>&1 && odbcinst -q -d -n "SQLite3 ODBC Driver" >/dev/null 2>&1 \
  || odbcinst -i -d -f "$surucu"
rm -f "$surucu"

# PostgreSQL: the password and database that the program names, with the schema.
pg_ctlcluster 15 main start 2>/dev/null || true
until su postgres -c "psql -qAtc 'SELECT 1'" >/dev/null 2>&1; do sleep 1; done
su postgres -c "psql -qc \"ALTER USER postgres PASSWORD 'YOUR_PASSWORD';\""
if [ "$(su postgres -c "psql -qAtc \"SELECT 1 FROM pg_database WHERE datname='velralia'\"")" != 1 ]; then
  su postgres -c "createdb -E UTF8 -T template0 velralia"
  su postgres -c "psql -q -v ON_ERROR_STOP=1 -d velralia" < src/veritabani/sema.sql
fi

# The program's folder in ProgramData (/usr/share under Mono), its BOM table templates and the
# output folders that the sample ini names.
mkdir -p /usr/share/velraliaERP/dradaRia/tablolar /velraliaERP/pdf /velraliaERP/jpg /velraliaERP/dxf
cp src/tablolar/*.sldbomtbt /usr/share/velraliaERP/dradaRia/tablolar/

bash stubs/licence/install.sh
