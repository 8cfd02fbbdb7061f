#!/usr/bin/env bash
# Sets up the stand-in for FileMaker's ODBC driver (a host program that can't be had here), with
# unixODBC and the SQLite ODBC driver:
# - registers the driver "FileMaker ODBC" (the SQLite3 ODBC driver, with the setup library built
#   from configdsn.c) in odbcinst.ini;
# - builds the sample database from sample.sql;
# - defines the user DSN FileMakerSample for it in ~/.odbc.ini and in the registry list of Mono
#   that the DataSource dialog reads.
set -eo pipefail
here=$(cd "$(dirname "$0")" && pwd)
data="$HOME/.local/share/zalverex"
mkdir -p "$here/bin" "$data"
gcc -shared -fPIC -O2 -o "$here/bin/libfmsetup.so" "$here/configdsn.c" -lodbcinst
driver=$(find /usr/lib -name libsqlite3odbc.so | head -n 1)
odbcinst -u -d -n "FileMaker ODBC" >/dev/null 2>&1 || true
printf '[FileMaker ODBC]\nDescription=Stand-in for FileMaker ODBC: the SQLite3 ODBC driver\nDriver=%s\nSetup=%s\n' \
  "$driver" "$here/bin/libfmsetup.so" | odbcinst -i -d -r >/dev/null
rm -f "$data/filemaker-sample.db"
sqlite3 "$data/filemaker-sample.db" < "$here/sample.sql"
odbcinst -u -s -h -n FileMakerSample >/dev/null 2>&1 || true
printf '[FileMakerSample]\nDriver=FileMaker ODBC\nDatabase=%s\n' "$data/filemaker-sample.db" | odbcinst -i -s -h -r >/dev/null
registry="$HOME/.mono/registry/CurrentUser/software/odbc/odbc.ini/odbc data sources"
mkdir -p "$registry"
[ -f "$registry/values.xml" ] || printf '<values>\n</values>\n' > "$registry/values.xml"
grep -q 'name="FileMakerSample"' "$registry/values.xml" ||
  sed -i 's|</values>|<value name="FileMakerSample" type="string">FileMaker ODBC</value>\n</values>|' "$registry/values.xml"
echo "FileMaker stand-in ready: DSN FileMakerSample ($data/filemaker-sample.db)"
