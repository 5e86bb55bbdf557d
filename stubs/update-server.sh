#!/bin/sh
# Stand-in for the update server: serves the newest version number, one line of text, as
# /dbmaker/version.txt from this machine (python3's http.server bound to 127.0.0.1).
# Start: sh stubs/update-server.sh VERSION [PORT]     (PORT defaults to 8765)
# The program asks the address in its setting AdresaAktualizace; point it here with
# sh stubs/update-address.sh src/bin/Debug/net48 http://127.0.0.1:8765/dbmaker/version.txt
dir=$(mktemp -d)
mkdir -p "$dir/dbmaker"
echo "$1" > "$dir/dbmaker/version.txt"
exec python3 -m http.server "${2:-8765}" --bind 127.0.0.1 --directory "$dir"
