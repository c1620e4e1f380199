#!/usr/bin/env bash
# bash run.sh test   installs what is missing, builds everything and runs the tests
# bash run.sh start  the same build, then opens GMapsTest (under Xvfb when there is no display)
# Both run the geocoding service stand-in (stubs/GeoService) on 127.0.0.1 as the web proxy.
set -euo pipefail
cd "$(dirname "$0")"
mode=${1:-test}
port=${GEO_PORT:-18089}

pkgs="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil xvfb xauth"
installed=$(dpkg-query -W -f='${db:Status-Status}\n' $pkgs 2>/dev/null | grep -c '^installed$' || true)
if [ "$installed" != "$(echo $pkgs | wc -w)" ]; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $pkgs
fi
dotnet build GMaps.slnx -nologo -v q

mono stubs/GeoService/bin/Debug/net48/GeoService.exe "$port" &
service=$!
trap 'kill $service 2>/dev/null' EXIT
for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
export http_proxy=http://127.0.0.1:$port

x() { if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" "$@"; fi; }
if [ "$mode" = start ]; then
  x mono GMapsTest/src/bin/Debug/net48/GMapsTest.exe
else
  runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
  log=$(mktemp)
  set +e
  x mono "$runner" tests/bin/Debug/net48/GMapsTests.dll -parallel none | tee "$log"
  rc=${PIPESTATUS[0]}
  read -r total errors failed skipped < <(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "$log" | grep -oE '[0-9]+' | xargs)
  echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, ${skipped:-0} skipped"
  exit $rc
fi
