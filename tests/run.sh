#!/bin/bash
# Builds both parts and the tests, then runs the tests under Mono on a virtual display.
set -o pipefail
cd "$(dirname "$0")/.."
. .ci/instalar.sh || exit 1
dotnet build tests/DinamicaV30.Tests.vbproj -nologo -v q || exit 1
PAQUETES_NUGET=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
cd tests/bin/Debug/net48
# A home of its own, so Mono's file dialogs start from no folder remembered by an earlier run.
HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$PAQUETES_NUGET/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" DinamicaV30.Tests.dll -noshadow | tee resultado.txt
RESUMEN=$(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*" resultado.txt)
[ -n "$RESUMEN" ] || { echo "0 passed, 1 failed"; exit 1; }
set -- $(echo "$RESUMEN" | tr -dc '0-9 ')
echo "$(($1 - $2 - $3 - $4)) passed, $(($2 + $3)) failed"
[ "$2" = 0 ] && [ "$3" = 0 ]
