#!/usr/bin/env bash
# The README's test command: installs and builds (setup.sh), makes the stand-in's certificate for the
# test ports, and runs the tests with Mono under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
scripts/setup.sh
scripts/cert.sh 8444 8445
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/PrilaRo.Tests.vbproj -nologo --no-build
