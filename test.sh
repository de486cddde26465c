#!/usr/bin/env bash
# Builds every part (the solution: the five parts, stubs/ and tests/) and runs all the tests under Mono.
# The Retail tests drive the program's own windows and globals, so each test class runs in a process of its own.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Retail.slnx -nologo -v:q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
results="$(mktemp -d)"
# the serial stand-ins are pseudo-terminals: libserialsignals answers their signal lines for Mono's SerialPort
export LD_PRELOAD="$PWD/stubs/DeviceStandIns/bin/Debug/libserialsignals.so"
# one X server for the whole run (its display number from -displayfd: no race with another server; -noreset: it does not
# reset when a class's process, its last client, ends, so the next class finds it ready)
Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp -noreset 3>"$results/display" 2>/dev/null &
xvfb=$!
trap 'kill $xvfb' EXIT
until [ -s "$results/display" ]; do sleep 0.1; done
export DISPLAY=":$(cat "$results/display")"
# run <results.xml> <assembly> [options]: -noappdomain, as Mono can spin for good aborting a timer thread when the runner
# unloads a test domain; the program's own threads may then keep the process alive, so it is ended once its results are written
run() {
  local xml=$1; shift
  timeout -k 10 600 mono "$runner" "$@" -parallel none -noshadow -noappdomain -xml "$xml" &
  local pid=$!
  while kill -0 $pid 2>/dev/null; do
    if [ -s "$xml" ]; then sleep 2; kill $pid 2>/dev/null || true; fi
    sleep 0.5
  done
  wait $pid || true
}
run "$results/CSharp.xml" tests/CSharp.Tests/bin/Debug/CSharp.Tests.dll
out=$(sed -n 's/.*<Compile Remove="\([^"]*\)".*/\1/p' tests/Retail.Tests/Retail.Tests.vbproj)
for class in $(cd tests/Retail.Tests && sed -n 's/^Public Class \([A-Za-z0-9_]*Tests\)\b.*/\1/p' $(ls *.vb | grep -vxF "$out") | sort -u); do
  run "$results/$class.xml" tests/Retail.Tests/bin/Debug/Retail.Tests.dll -class "Retail.Tests.$class"
  # a class that failed or ended early on a loaded machine (a display refused, a device's reply late) runs once more; the log says so
  if ! grep -q ' failed="0" .* errors="0"' "$results/$class.xml" 2>/dev/null; then
    echo "RERUN $class"; rm -f "$results/$class.xml"
    run "$results/$class.xml" tests/Retail.Tests/bin/Debug/Retail.Tests.dll -class "Retail.Tests.$class"
  fi
  # a class whose run the program ended before the runner wrote its results has not passed
  [ -s "$results/$class.xml" ] || echo "<assemblies><assembly errors=\"1\" name=\"$class: the run ended early\"/></assemblies>" > "$results/$class.xml"
done
python3 - "$results" <<'PY'
import sys, glob, xml.etree.ElementTree as ET
a = [x for f in glob.glob(sys.argv[1] + '/*.xml') for x in ET.parse(f).getroot().findall('assembly')]
n = lambda k: sum(int(x.get(k, 0)) for x in a)
for x in a:
    if int(x.get('failed', 0)) + int(x.get('errors', 0)): print('FAILED in', x.get('name'))
    for t in x.iter('test'):
        if t.get('result') == 'Fail': print('FAILED:', t.get('name'))
print(f"{n('passed')} passed, {n('failed') + n('errors')} failed, {n('skipped')} skipped")
sys.exit(1 if n('failed') + n('errors') or not a else 0)
PY
