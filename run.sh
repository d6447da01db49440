#!/usr/bin/env bash
# WULF3 under Mono.
#   bash run.sh test    installs what is missing, builds, and runs the tests under Xvfb
#   bash run.sh start   builds and starts WULF3 on the stand-in Windows host of stubs/
#   bash run.sh updateserver [port]   serves the stand-in update server of stubs/update-server
#                       on 127.0.0.1 (default port 8080); start WULF3 with http_proxy pointing at it
set -euo pipefail
cd "$(dirname "$0")"

packages="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-windows-forms-datavisualization4.0a-cil xvfb xauth python3-aiosmtpd"
missing=$(for p in $packages; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi

nuget="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
work=$(mktemp -d)
trap 'rm -rf "$work"' EXIT
# Mono's HKEY_LOCAL_MACHINE is the stand-in store (it only notes its boot time there).
export MONO_IOMAP=all MONO_REGISTRY_PATH="$PWD/stubs/registry"

case "${1:-}" in
  test)
    env -u http_proxy dotnet build tests/WULF3.Tests.vbproj -nologo -v q
    export HOME="$work/home"
    mkdir -p "$HOME"
    rc=0
    xvfb-run -a mono "$nuget/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
      tests/bin/Debug/net48/WULF3.Tests.dll -parallel none -noshadow -xml "$work/results.xml" || rc=$?
    python3 - "$work/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
    exit $rc ;;
  start)
    env -u http_proxy dotnet build src/WULF3.vbproj -nologo -v q
    export WINDOWS_HOST="${WINDOWS_HOST:-$PWD/stubs/windows-host.xml}"
    if [ -n "${DISPLAY:-}" ]; then mono src/bin/Debug/net48/WULF3.exe; else xvfb-run -a mono src/bin/Debug/net48/WULF3.exe; fi ;;
  updateserver)
    # A proxied request for http://bravelor.example/x reaches python's server as the path
    # http:/bravelor.example/x, so the site goes in that folder, with the WULF3.exe it offers.
    env -u http_proxy dotnet build src/WULF3.vbproj -nologo -v q
    site="$work/site/http:/bravelor.example"
    mkdir -p "$site"
    cp -r stubs/update-server/software "$site/"
    cp src/bin/Debug/net48/WULF3.exe "$site/software/download/WULF3/"
    /usr/bin/python3 -m http.server --bind 127.0.0.1 --directory "$work/site" "${2:-8080}" ;;
  *)
    echo "usage: bash run.sh test|start|updateserver [port]" >&2; exit 2 ;;
esac
