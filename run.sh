#!/usr/bin/env bash
# WULF3 under Mono.
#   bash run.sh test    installs what is missing, builds, and runs the tests under Xvfb
#   bash run.sh start   builds and starts WULF3 on the stand-in Windows host of stubs/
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
# Mono's HKEY_LOCAL_MACHINE: a copy of the stand-in store, so that runs leave stubs/ untouched.
cp -r stubs/registry "$work/registry"
export MONO_IOMAP=all MONO_REGISTRY_PATH="$work/registry"

case "${1:-}" in
  test)
    dotnet build tests/WULF3.Tests.vbproj -nologo -v q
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
    dotnet build src/WULF3.vbproj -nologo -v q
    export WINDOWS_HOST="${WINDOWS_HOST:-$PWD/stubs/windows-host.xml}"
    if [ -n "${DISPLAY:-}" ]; then mono src/bin/Debug/net48/WULF3.exe; else xvfb-run -a mono src/bin/Debug/net48/WULF3.exe; fi ;;
  *)
    echo "usage: bash run.sh test|start" >&2; exit 2 ;;
esac
