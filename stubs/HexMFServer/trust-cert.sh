#!/usr/bin/env bash
# Makes the HexMF stand-in's own certificate for localhost (once, into cert/) and has Mono trust it.
# Its name is made unique, so that the certificates of other checkouts in the store do not mix with it.
set -euo pipefail
dir="$(cd "$(dirname "$0")" && pwd)/cert"
mkdir -p "$dir"
if [ ! -f "$dir/localhost.pem" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost/O=HexMF stand-in $(date +%s%N)" \
    -addext "subjectAltName=DNS:localhost" -keyout "$dir/localhost.key" -out "$dir/localhost.pem" 2>/dev/null
fi
cert-sync --user "$dir/localhost.pem" >/dev/null
