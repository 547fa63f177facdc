#!/usr/bin/env bash
# Builds and starts You Need A Cash Plan under Mono, with the stand-ins of stubs/:
# the licence library (DNA.DLL beside the program) and the download server on 127.0.0.1:8765,
# to which the program's download settings are pointed. Xvfb is used where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
BIN=src/bin/Release
dotnet build src/YouNeedACashPlan.vbproj -c Release -nologo -clp:ErrorsOnly
gcc -shared -fPIC -o "$BIN/DNA.DLL" stubs/DNA/DNA.c
dotnet build stubs/WebServer/WebServer.vbproj -c Release -nologo -clp:ErrorsOnly -o /tmp/ycp_webserver
sed -i 's#https://[^<]*/downloads/#http://127.0.0.1:8765/#' "$BIN/YouNeedACashPlan.exe.config"
mono /tmp/ycp_webserver/WebServer.exe 8765 stubs/WebServer/files > /tmp/ycp_webserver.log 2>&1 &
SERVER=$!
trap 'kill $SERVER' EXIT
cd "$BIN"
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all mono YouNeedACashPlan.exe
else
  MONO_IOMAP=all xvfb-run -a mono YouNeedACashPlan.exe
fi
