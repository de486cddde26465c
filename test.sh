#!/usr/bin/env bash
# Builds every part (the solution: the five parts, stubs/ and tests/) and runs all the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Retail.slnx -nologo -v:q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
xvfb-run -a mono "$runner" tests/CSharp.Tests/bin/Debug/CSharp.Tests.dll tests/Retail.Tests/bin/Debug/Retail.Tests.dll -parallel none
