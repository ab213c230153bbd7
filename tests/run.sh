#!/usr/bin/env bash
# Installs what the tests need (Debian's packages), builds the program and its tests, and runs them under
# Mono and Xvfb inside a network namespace whose only address is loopback, in a fresh working folder.
set -eu
cd "$(dirname "$0")/.."
need=""
for p in mono-complete xvfb xauth libgdiplus iproute2; do dpkg -s $p >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build tests/Checkpointmain.Tests.vbproj -nologo -v q
runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
work=$(mktemp -d)
# The station's working folder: Customers.db lands there under the name the code gives it; the link lets
# MONO_IOMAP's reading of that name (c:/bonus_point/MyDB/Customers.db) find the same file. C:\ is the
# dispenser's default folder; stubs/ on PATH gives the program the Explorer stand-in.
mkdir -p "$work/c:/bonus_point/MyDB" "$work/C:\\" && ln -s '../../../c:\bonus_point\MyDB\Customers.db' "$work/c:/bonus_point/MyDB/Customers.db"
unshare -n -u sh -c "ip link set lo up && hostname localhost && cd $work && HOME=$work PATH=$PWD/stubs:\$PATH MONO_IOMAP=all xvfb-run -a -s '-screen 0 1280x800x24' \
    mono $runner $PWD/tests/bin/Debug/net48/Checkpointmain.Tests.dll -parallel none -noshadow -appdomains denied ${XUNIT_ARGS:-}" 2>&1 | tee $work/log || true
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' $work/log | tail -1)
total=$(echo "$summary" | sed 's/Total: \([0-9]*\).*/\1/'); errors=$(echo "$summary" | sed 's/.*Errors: \([0-9]*\).*/\1/')
failed=$(echo "$summary" | sed 's/.*Failed: \([0-9]*\)/\1/')
[ -n "$summary" ] || { total=1; errors=0; failed=1; }
echo "$((total - failed - errors)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" = 0 ] && [ "$total" -gt 0 ]
