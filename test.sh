#!/bin/bash
# Installs what is missing, builds the site and the tests, starts the site on a fresh database in a
# copy of src/ (at http://127.0.0.1:$TEST_PORT/, default 8081) and runs the tests against it.
set -e
cd "$(dirname "$0")"
packages="mono-complete mono-fastcgi-server4 nginx-light sqlite3 libgdiplus"
if ! dpkg -s $packages > /dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $packages
fi
dotnet build src/WebApplication1.vbproj
dotnet build tests/Tests.vbproj
work=$(mktemp -d)
cp -r src "$work/src"
rm -f "$work"/src/App_Data/Spirit.db* "$work"/src/Pictures/*
export PORT=${TEST_PORT:-8081} FASTCGI_PORT=${TEST_FASTCGI_PORT:-9081}
SITE=$work/src setsid ./start.sh > "$work/site.log" 2>&1 &
trap "kill -- -$! 2> /dev/null" EXIT
for i in $(seq 120); do curl -sf -o /dev/null "http://127.0.0.1:$PORT/Images/placeholder.png" && break; sleep 1; done
SPIRIT_DB=$work/src/App_Data/Spirit.db mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Tests.dll -parallel none
