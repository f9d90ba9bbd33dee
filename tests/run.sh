#!/usr/bin/env bash
# The test command: installs what a fresh machine lacks (Mono, MariaDB, Xvfb from Debian; NuGet
# packages by restore), starts the database stand-in and a virtual display, builds the solution
# and runs the xunit tests under Mono. Last line: "N passed, N failed".
set -u
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
need=()
command -v mono >/dev/null || need+=(mono-runtime mono-devel libmono-system-windows-forms4.0-cil)
command -v mariadbd >/dev/null || need+=(mariadb-server)
command -v Xvfb >/dev/null || need+=(xvfb)
command -v xdotool >/dev/null || need+=(xdotool)
if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null || exit 1
fi
bash stubs/db.sh start || { echo "0 passed, 1 failed"; exit 1; }
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :91 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    export DISPLAY=:91
    for _ in $(seq 50); do xdotool getdisplaygeometry >/dev/null 2>&1 && break; sleep 0.2; done
fi
export MONO_IOMAP=all
dotnet build SFMessaging.sln -c Release -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
nuget=${NUGET_PACKAGES:-$HOME/.nuget/packages}
out=$(mktemp)
mono "$nuget/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Release/net48/Tests.dll -parallel none "$@" 2>&1 | tee "$out"
summary=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$out" | tail -1)
rm -f "$out"
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
if [ -z "$summary" ]; then echo "0 passed, 1 failed"; exit 1; fi
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
[ "$failed" = 0 ] && [ "$errors" = 0 ]
