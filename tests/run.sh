#!/usr/bin/env bash
# The test command: builds the shipped data, starts the stand-in servers, runs the tests under Mono and Xvfb.
# The program keeps its state in module globals, as one user's session does, so each test runs in a
# process of its own.
set -euo pipefail
cd "$(dirname "$0")/.."
bash data/build.sh
export ISCOPE_SERVERS=${ISCOPE_SERVERS:-$(mktemp -d)}
bash stubs/servers.sh
trap 'bash stubs/servers.sh stop' EXIT
export MONO_IOMAP=all LANG=en_US.UTF-8 LC_ALL=en_US.UTF-8
dotnet build tests/iScopeWebService.Tests.vbproj -nologo -v q
status=0
for f in $(grep -l "<Fact" tests/*.vb); do
  class=$(basename "$f" .vb)
  for test in $(grep -A1 "<Fact" "$f" | grep -oE "Sub \w+" | cut -d' ' -f2); do
    xvfb-run -a dotnet test tests/iScopeWebService.Tests.vbproj --no-build --filter "FullyQualifiedName=iScopeWebService.Tests.$class.$test" "$@" || status=1
  done
done
exit $status
