#!/usr/bin/env bash
# Starts the hub stand-in with its sample data and the program, as its user runs it.
set -euo pipefail
cd "$(dirname "$0")"
[ -f src/bin/Debug/net48/MovMag.exe ] || dotnet build src/MovMag.vbproj -nologo -v q
[ -f stubs/Concentratore/bin/Debug/net48/Concentratore.exe ] || dotnet build stubs/Concentratore/Concentratore.vbproj -nologo -v q
mkdir -p /configurazione
[ -f /configurazione/MovMag.txt ] || cp configurazione/MovMag.txt /configurazione/MovMag.txt
mono stubs/Concentratore/bin/Debug/net48/Concentratore.exe 14330 &
hub=$!
trap 'kill $hub' EXIT
sleep 2
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then mono src/bin/Debug/net48/MovMag.exe; else xvfb-run -a -s "-screen 0 240x320x24" mono src/bin/Debug/net48/MovMag.exe; fi
