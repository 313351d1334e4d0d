#!/usr/bin/env bash
# The README's start command: builds, starts the Renvetec stand-in on https://localhost:8443/, points the
# built PrilaRo.exe.config at it, and opens the sample order (stubs/SampleOrder.xml) in PrilaRo under Mono,
# with Xvfb when there is no display.
set -euo pipefail
cd "$(dirname "$0")/.."
scripts/setup.sh
scripts/cert.sh 8443
mono stubs/RenvetecService/bin/Debug/RenvetecService.exe --port 8443 --orders /tmp/PrilaRo/Renvetec &
service=$!
trap 'kill $service 2>/dev/null' EXIT
sed -i 's|https://[^<]*/RaldevexDOTService.svc|https://localhost:8443/RaldevexDOTService.svc|' src/bin/Debug/PrilaRo.exe.config
export MONO_IOMAP=all
run=(mono src/bin/Debug/PrilaRo.exe "$PWD/stubs/SampleOrder.xml")
if [ -n "${DISPLAY:-}" ]; then "${run[@]}"; else xvfb-run -a -s "-screen 0 1280x1024x24" "${run[@]}"; fi
