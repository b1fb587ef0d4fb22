#!/usr/bin/env bash
# Starts the program: the database of db/ if none runs, a build if there is none, then the
# program with Mono (under a virtual display when there is no display).
set -euo pipefail
cd "$(dirname "$0")"
bash db/iniciar.sh
[ -f src/bin/Release/Facturacion.exe ] || dotnet build src/Facturacion.vbproj -c Release -nologo -v q
export SystemDrive="${SystemDrive:-$HOME/facturacion-datos}" MONO_IOMAP=all PATH="$PWD/stubs/opener:$PATH"
mkdir -p "$SystemDrive"
if [ -n "${DISPLAY:-}" ]; then
  exec mono src/bin/Release/Facturacion.exe
else
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Release/Facturacion.exe
fi
