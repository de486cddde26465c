#!/usr/bin/env bash
# The program's start as installed. The install root is 003_Retail/install/ (Configs/Impostazioni.xml,
# the dictionary LINGUA/ITA.xml, the skins' images IMMAGINI/<skin>/, License/); the program runs two folders below it, from
# 003_Retail/install/bin/Retail/, where this script copies the build. First it starts the SQL Server
# stand-in stubs/SqlServerStandIn on 127.0.0.1:14330 (serverdb in Impostazioni.xml) answering from the
# data folder given as the first argument, else stubs/SqlServerStandIn/data/ (journal: journal.jsonl there), then the program under Mono
# with MONO_IOMAP=all, in Xvfb unless DISPLAY names a display.
set -euo pipefail
cd "$(dirname "$0")"
root=003_Retail/install
port=14330
data=${1:-stubs/SqlServerStandIn/data}

dotnet build 003_Retail/src/Retail.vbproj -nologo -v:q
dotnet build stubs/SqlServerStandIn/SqlServerStandIn.csproj -nologo -v:q
mkdir -p "$root/bin/Retail"
cp -r 003_Retail/src/bin/Debug/. "$root/bin/Retail/"

log="$root/bin/SqlServerStandIn.log"
mono stubs/SqlServerStandIn/bin/Debug/SqlServerStandIn.exe "$port" "$data" > "$log" 2>&1 &
server=$!
trap 'kill "$server" 2>/dev/null || true' EXIT
for _ in $(seq 100); do grep -q listening "$log" && break; kill -0 "$server" || { cat "$log"; exit 1; }; sleep 0.1; done

cd "$root/bin/Retail"
export MONO_IOMAP=all LANG=it_IT.UTF-8
if [ -n "${DISPLAY:-}" ]; then mono Retail.exe; else xvfb-run -a -s "-screen 0 1024x768x24" mono Retail.exe; fi
