#!/bin/bash
# Builds the stand-in servers and starts each in the background on 127.0.0.1, unless its port
# already answers: stubs/DataServer (data server 5120, history server 5121, account server and its
# file share 188, the port ElleTo names; below 1024 it needs root), stubs/TwsStandIn (7496) and
# stubs/BrokerSites (8400). Logs and process ids go to the run folder ($ELLETO_RUN or run/):
# <name>.log, <name>.pid.
set -euo pipefail
cd "$(dirname "$0")/.."
Run=${ELLETO_RUN:-$PWD/run}
mkdir -p "$Run"
Up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
Start() { # name, port to wait for, arguments
  local Name=$1 Port=$2; shift 2
  Up "$Port" && return
  dotnet build "stubs/$Name/$Name.vbproj" -nologo -v q >/dev/null
  nohup mono "stubs/$Name/bin/Debug/net48/$Name.exe" "$@" > "$Run/$Name.log" 2>&1 &
  echo $! > "$Run/$Name.pid"
  for i in $(seq 100); do Up "$Port" && return; sleep 0.2; done
  echo "$Name did not start: see $Run/$Name.log" >&2; return 1
}
Start DataServer 188 5120 5121 188
Start TwsStandIn 7496 7496
Start BrokerSites 8400 8400
