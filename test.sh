#!/usr/bin/env bash
# Restores, builds and runs every test, in es-AR, under Xvfb when there is no DISPLAY.
# The exit code is the result.
set -euo pipefail
cd "$(dirname "$0")"
export LANG=es_AR.UTF-8 DOTNET_CLI_UI_LANGUAGE=en
dotnet build tests/EncendidoMimerel.Tests.vbproj -nologo -v q
if [ -n "${DISPLAY:-}" ]; then
  dotnet test tests/EncendidoMimerel.Tests.vbproj --no-build
else
  xvfb-run -a dotnet test tests/EncendidoMimerel.Tests.vbproj --no-build
fi
