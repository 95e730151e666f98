#!/bin/bash
# Builds the program and starts it on a virtual display (Xvfb) under Mono, with xchm as the viewer
# of its help file.
cd "$(dirname "$0")"
EXTRAS=xchm
. .ci/instalar.sh || exit 1
dotnet build DinamicaV30/DinamicaV30.vbproj -nologo -v q || exit 1
cd DinamicaV30/bin/Debug/net48
MONO_IOMAP=all MONO_HELP_VIEWER=xchm xvfb-run -a -s "-screen 0 1280x1024x24" mono DinamicaV30.exe
