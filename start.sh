#!/usr/bin/env bash
# Builds ZALVEREX and its stand-ins and starts it (under Xvfb when there is no display).
set -eo pipefail
cd "$(dirname "$0")"
dotnet build src/ZALVEREX.vbproj -nologo -v q
dotnet build stubs/Excel/Excel.vbproj -nologo -v q
bin=src/bin/Debug/net48
cp stubs/Excel/bin/Debug/net48/Excel.dll "$bin/"
if [ -n "$DISPLAY" ]; then
  mono "$bin/ZALVEREX.exe"
else
  xvfb-run -a -s "-screen 0 1280x1024x24" mono "$bin/ZALVEREX.exe"
fi
