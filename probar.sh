#!/usr/bin/env bash
# Builds src/, stubs/ and tests/, starts the database of db/ if none runs, and runs the tests
# with Mono under a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
bash db/iniciar.sh
dotnet build tests/Facturacion.Tests.vbproj -c Release -nologo -v q
export MONO_IOMAP=all PATH="$PWD/stubs/opener:$PATH"
# Mono reads the configuration of the process's exe: the runner runs with the program's App.config.
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* tests/bin/Release/
cp src/App.config tests/bin/Release/xunit.console.exe.config
xvfb-run -a -s "-screen 0 1280x1024x24" mono tests/bin/Release/xunit.console.exe tests/bin/Release/Facturacion.Tests.dll -noappdomain -parallel none "$@"
