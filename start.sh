#!/usr/bin/env bash
# Builds and starts TenderManClient with the stand-ins from stubs/ (under Xvfb when there is no
# display). A first start seeds the user's TenderMan.cfg with the tender server's address.
set -uo pipefail
cd "$(dirname "$0")"
source stubs/env.sh
dotnet build src/TenderManClient.vbproj -nologo -v q || exit 1
app=src/bin/Debug/net48
cfg="$app/Users/$(whoami)/TenderMan.cfg"
if [ ! -f "$cfg" ]; then
  mkdir -p "$(dirname "$cfg")"
  printf '[Common]\rServerIP=localhost\rServerPort=2410\r' > "$cfg"
fi
exec mono "$app/TenderManClient.exe"
