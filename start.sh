#!/usr/bin/env bash
# Starts the program under Mono on this machine's display, with the database and stand-ins.
set -euo pipefail
cd "$(dirname "$0")"
bash .ci/services
dotnet build src/NewToolbox.vbproj -v q
cd src/bin/Debug/net48 && MONO_IOMAP=all exec mono NewToolbox.exe
