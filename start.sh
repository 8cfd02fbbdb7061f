#!/usr/bin/env bash
# Builds ZALVEREX and its stand-ins, sets up the FileMaker stand-in, starts the stand-in of the
# Evdeza services on 127.0.0.1:${ZALVEREX_SERVICE_PORT:-8085} with the program's settings pointing
# at it, and starts the program (under Xvfb when there is no display). The stand-in prints what it
# stores; it stops when the program ends.
set -eo pipefail
cd "$(dirname "$0")"
port=${ZALVEREX_SERVICE_PORT:-8085}
for project in src/ZALVEREX.vbproj stubs/Excel/Excel.vbproj stubs/EvdezaService/EvdezaService.vbproj; do
  dotnet build "$project" -nologo -v q
done
bin=src/bin/Debug/net48
cp stubs/Excel/bin/Debug/net48/Excel.dll "$bin/"
bash stubs/filemaker/setup.sh
sed -i -E "s|(key=\"(iamUrl\|creatorUrl\|reportsUrl)\" value=\")[^\"]*|\1http://127.0.0.1:$port|" "$bin/ZALVEREX.exe.config"
mono stubs/EvdezaService/bin/Debug/net48/EvdezaService.exe "$port" &
trap 'kill $! 2>/dev/null' EXIT
if [ -n "$DISPLAY" ]; then
  mono "$bin/ZALVEREX.exe"
else
  xvfb-run -a -s "-screen 0 1280x1024x24" mono "$bin/ZALVEREX.exe"
fi
