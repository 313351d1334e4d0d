#!/usr/bin/env bash
# Installs what PrilaRo needs on a Debian machine (Mono, Xvfb, ...) when it is missing, then builds the
# program, the Renvetec stand-in and the tests.
set -euo pipefail
cd "$(dirname "$0")/.."
sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
missing=()
for package in mono-complete xvfb xauth xdg-utils openssl xdotool; do
  dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
  $sudo apt-get update -qq
  $sudo env DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi
dotnet build tests/PrilaRo.Tests.vbproj -nologo -v q -clp:ErrorsOnly
dotnet build stubs/RenvetecService/RenvetecService.vbproj -nologo -v q -clp:ErrorsOnly
