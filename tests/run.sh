#!/usr/bin/env bash
# Builds the program and the tests, then runs the tests under Xvfb (last line: "N passed, N failed").
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/VelriNix.Tests.vbproj -c Release -v q -nologo
dotnet build stubs/Server/VelriNixServer.vbproj -c Release -v q -nologo
export VELRINIX_SERVER="$PWD/stubs/Server/bin/Release/net48/VelriNixServer.exe"
export XDG_DATA_HOME="$(mktemp -d)" MONO_IOMAP=all LC_ALL=fr_FR.UTF-8
cd "$(mktemp -d)"
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$OLDPWD/tests/bin/Release/net48/VelriNix.Tests.exe" "$@"
