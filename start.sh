#!/usr/bin/env bash
# Builds the program and its stand-ins, starts the stand-in web server, and runs the program through it
# (with "test": runs the tests instead); the server stops when they end. Without a display, under Xvfb.
set -e
cd "$(dirname "$0")"
build() { dotnet build "$1" -c Release -nologo -v q -o "$2"; }
build stubs/server/server.vbproj out/server
build stubs/webkit/webkit.vbproj out/app
build src/part.vbproj out/app
[ "$1" = test ] && build tests/tests.vbproj out/tests
port=${STUB_PORT:-8088}
export STUB_DATA="$PWD/stubs/server/data" http_proxy=http://127.0.0.1:$port MONO_BROWSER_ENGINE=webkit
mono out/server/server.exe "$port" & server=$!
trap 'kill $server' EXIT
display() { if [ -n "$DISPLAY" ]; then "$@"; else xvfb-run -a "$@"; fi; }
if [ "$1" = test ]; then
  runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
  HOME=$(mktemp -d) display mono "$runner" out/tests/tests.dll
else
  display mono out/app/part.exe
fi
