#!/usr/bin/env bash
# Stand-in for the download server that CommaTags's update check (BdokNeedUpdate) reads:
# publishes the version text given as $1 at /CommaTags/Hafala/SqlUpdateEng.txt on this
# machine, port 8777 (My.Settings.UpdateAddress), served by Python's http.server.
set -e
root=$(mktemp -d)
mkdir -p "$root/CommaTags/Hafala"
printf '%s' "$1" > "$root/CommaTags/Hafala/SqlUpdateEng.txt"
exec python3 -m http.server --bind localhost --directory "$root" 8777
