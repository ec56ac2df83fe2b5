#!/bin/sh
# Stand-in for the update server: builds the stand-in updater into www/update.exe and serves
# www/ on 127.0.0.1 (port $1, 8000 by default). The version file is the user's to write, at
# www/software_updates/ExArchivingVersion.ini.
set -e
cd "$(dirname "$0")"
dotnet build Updater -o Updater/bin/out > /dev/null
mkdir -p www/software_updates
cp Updater/bin/out/update.exe www/update.exe
exec python3 -m http.server "${1:-8000}" --bind 127.0.0.1 --directory www
