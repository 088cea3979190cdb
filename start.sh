#!/usr/bin/env bash
# Starts the program as a user would: builds it and its data, starts the stand-in servers, puts the
# shipped data files into the data folder as an installer would, and runs it under Mono.
set -euo pipefail
cd "$(dirname "$0")"
exe=src/bin/Debug/net48/iScope5.exe
# Builds when the program is missing or a source is newer, so an update that the program swapped in on exit stays.
if [ ! -e "$exe" ] || [ -n "$(find src stubs/Program stubs/Libraries -newer "$exe" -type f -not -path '*/bin/*' -not -path '*/obj/*' | head -n 1)" ]; then
  dotnet build src/iScopeWebService.vbproj -nologo -v q
fi
bash data/build.sh
bash stubs/servers.sh
dir=$(cd "$(dirname "$exe")" && pwd)
data="${dir:0:2}/brinoRel"   # the program's myPath: the exe's "drive" (first two characters) + \brinoRel
mkdir -p "$data"
for f in iScope5_Empty.mdb P_Craftsman.mdb; do [ -e "$data/$f" ] || cp "data/$f" "$data/"; done
mkdir -p "$HOME/Desktop"   # the user's Desktop folder, where the PDF reports go by default, as a desktop makes it
export MONO_IOMAP=all LANG=en_US.UTF-8 LC_ALL=en_US.UTF-8
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe"
else
  exec mono "$exe"
fi
