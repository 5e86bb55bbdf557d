#!/bin/sh
# Stand-in for the update server: serves the newest version number, one line of text, as
# /dbmaker/version.txt from this machine (python3's http.server bound to 127.0.0.1), and points
# the program's setting AdresaAktualizace at it in the user.config that Mono keeps for
# DistributionBoardMaker.exe once its settings have been saved (end the program once with Konec).
# Start: sh stubs/update-server.sh VERSION [PORT]     (PORT defaults to 8765)
port=${2:-8765}
url="http://127.0.0.1:$port/dbmaker/version.txt"
for f in "$HOME"/.local/share/DistributionBoardMaker/DistributionBoardMaker.exe_*/user.config; do
    [ -f "$f" ] || continue
    sed -i '/<setting name="AdresaAktualizace"/,/<\/setting>/d' "$f"
    sed -i "s|<DistributionBoardMaker.My.MySettings>|&<setting name=\"AdresaAktualizace\" serializeAs=\"String\"><value>$url</value></setting>|" "$f"
done
dir=$(mktemp -d)
mkdir -p "$dir/dbmaker"
echo "$1" > "$dir/dbmaker/version.txt"
exec python3 -m http.server "$port" --bind 127.0.0.1 --directory "$dir"
