#!/usr/bin/env bash
# Starts the tracker unit's stand-in on a virtual serial line (/dev/ttyUSB0), then TorteVan under Mono.
set -e
cd "$(dirname "$0")"
dotnet build src/TorteVan.vbproj -nologo -v q
source stubs/serial-line.sh
run_mono src/bin/Debug/net48/TorteVan.exe
