#!/bin/sh
# Starts the program: builds it (when bin/ holds no build yet), makes the lake database on 127.0.0.1 (db/setup.sh), starts the
# update server stand-in (stubs/WebDavServer, serving updates/ on 127.0.0.1:8080), then runs
# Limnology.exe under Mono. The server stops when the program ends.
set -e
cd "$(dirname "$0")"
[ -f bin/Limnology.exe ] || dotnet build Limnology.sln -nologo -v q
sh db/setup.sh
mkdir -p updates
mono bin/WebDavServer.exe updates 8080 >bin/webdav.log 2>&1 &
SERVER=$!
trap 'kill $SERVER 2>/dev/null' EXIT
cd bin
MONO_IOMAP=all mono Limnology.exe
