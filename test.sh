#!/usr/bin/env bash
# Builds every part (the solution: the five parts, stubs/ and tests/) and runs all the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Retail.slnx -nologo -v:q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
results="$(mktemp -d)/results.xml"
# the serial stand-ins are pseudo-terminals: libserialsignals answers their signal lines for Mono's SerialPort
LD_PRELOAD="$PWD/stubs/DeviceStandIns/bin/Debug/libserialsignals.so" xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" \
  tests/CSharp.Tests/bin/Debug/CSharp.Tests.dll tests/Retail.Tests/bin/Debug/Retail.Tests.dll -parallel none -xml "$results"
# a run that the program ended before the runner wrote its results has not passed
python3 - "$results" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().findall('assembly')
n = lambda k: sum(int(x.get(k, 0)) for x in a)
print(f"{n('passed')} passed, {n('failed') + n('errors')} failed, {n('skipped')} skipped")
sys.exit(1 if n('failed') + n('errors') or len(a) < 2 else 0)
PY
