#!/usr/bin/env bash
# Starts the tracker unit's stand-in on a virtual serial line (/dev/ttyUSB0), then TorteVan under Mono.
set -e
cd "$(dirname "$0")"
dotnet build src/TorteVan.vbproj -nologo -v q
source stubs/serial-line.sh
cd src/bin/Debug/net48
export MONO_IOMAP=all
run="env LD_PRELOAD=$SHIM mono TorteVan.exe"
if [ -z "${DISPLAY:-}" ]; then run="xvfb-run -a $run"; fi
$run
