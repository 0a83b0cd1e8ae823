#!/usr/bin/env bash
# Starts CommaTags on this machine: MariaDB (setup.sh), the stand-in download server publishing
# the version text given as $1 (1.0.0, the program's own, when none is given), then the program,
# on the display in DISPLAY when it is set, else on a Xvfb of its own.
set -e
cd "$(dirname "$0")"
./setup.sh
dotnet build src
stubs/update-server.sh "${1:-1.0.0}" &
trap 'kill $!' EXIT
if [ -n "$DISPLAY" ]; then
    mono src/bin/Debug/net48/CommaTags.exe
else
    xvfb-run -a mono src/bin/Debug/net48/CommaTags.exe
fi
