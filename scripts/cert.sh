#!/usr/bin/env bash
# Makes the self-signed localhost certificate of the Renvetec stand-in (stubs/RenvetecService), hands it to
# Mono's HttpListener for each port given, and trusts it for Mono's TLS clients.
#   scripts/cert.sh PORT [PORT ...]
set -euo pipefail
dir="$HOME/.config/.mono/renvetec-stand-in"
listener="$HOME/.config/.mono/httplistener"
mkdir -p "$dir" "$listener"
if [ ! -f "$dir/cert.pem" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=DNS:localhost,IP:127.0.0.1" -keyout "$dir/key.pem" -out "$dir/cert.pem" 2>/dev/null
fi
for port in "$@"; do
  openssl x509 -in "$dir/cert.pem" -outform DER -out "$listener/$port.cer"
  openssl rsa -in "$dir/key.pem" -outform PVK -pvk-none -out "$listener/$port.pvk" 2>/dev/null
done
cert-sync --quiet --user "$dir/cert.pem"
