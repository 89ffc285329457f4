#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono (xunit console runner) inside xvfb-run.
set -euo pipefail
cd "$(dirname "$0")/.."
export LANG=es_MX.UTF-8 MONO_IOMAP=all
dotnet build Programa.sln -nologo -v:q
bash BaseDeDatos/iniciar.sh   # MariaDB, the database stand-in (AVI_MARIADB, AVI_BASEDEDATOS)
paquetes=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$paquetes/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
xvfb-run -a mono "$runner" tests/Pruebas/bin/Debug/Pruebas.dll -parallel none -noshadow "$@"
