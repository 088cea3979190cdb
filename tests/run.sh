#!/usr/bin/env bash
# The test command: builds the shipped data, starts the stand-in servers, runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
bash data/build.sh
export ISCOPE_SERVERS=${ISCOPE_SERVERS:-$(mktemp -d)}
bash stubs/servers.sh
trap 'bash stubs/servers.sh stop' EXIT
export MONO_IOMAP=all LANG=C.UTF-8 LC_ALL=C.UTF-8
xvfb-run -a dotnet test tests/iScopeWebService.Tests.vbproj "$@"
