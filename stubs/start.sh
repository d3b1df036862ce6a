#!/bin/bash
# Stands in for the ST5520 on its serial cable, which these machines lack: builds the program, the
# instrument simulator and the modem-line shim, puts the simulator behind a pty named COM7 in the
# program's folder and runs the program there (under Xvfb when there is no display).
# Usage: stubs/start.sh [--no-sim] [--port NAME] [simulator options, e.g. --version 9.10 --resistance 250]
#   --no-sim  the port opens but nothing answers, so the program shows its no-reply error.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
root=$(dirname "$stubs")
port=COM7 sim=1 opts=()
while [ $# -gt 0 ]; do
  case $1 in
    --no-sim) sim=0 ;;
    --port) port=$2; shift ;;
    *) opts+=("$1") ;;
  esac
  shift
done

dotnet build "$root/src/ST5520SampleApplication.vbproj" -nologo -v q
dotnet build "$stubs/ST5520Simulator/ST5520Simulator.vbproj" -nologo -v q
mkdir -p "$stubs/bin"
gcc -shared -fPIC -o "$stubs/bin/modemshim.so" "$stubs/modemshim.c" -ldl

cd "$root/src/bin/Debug/net48"
rm -f "$port"
if [ $sim = 1 ]; then
  far="EXEC:mono $stubs/ST5520Simulator/bin/Debug/net48/ST5520Simulator.exe${opts[*]:+ ${opts[*]}},pty,raw,echo=0"
else
  far="SYSTEM:cat >/dev/null"
fi
socat "pty,link=$port,raw,echo=0" "$far" &
socat_pid=$!
trap 'kill $socat_pid 2>/dev/null; rm -f "$port"' EXIT
for _ in $(seq 50); do [ -e "$port" ] && break; sleep 0.1; done
[ -e "$port" ] || { echo "start.sh: no $port" >&2; exit 1; }

run=(env LD_PRELOAD="$stubs/bin/modemshim.so" mono ST5520SampleApplication.exe)
if [ -z "$DISPLAY" ]; then xvfb-run -a "${run[@]}"; else "${run[@]}"; fi
