#!/usr/bin/env bash
# Builds, tests and starts the programs with the stand-ins they need (see README.md).
#   bash run.sh test                      build everything, run all tests, print "N passed, N failed"
#   bash run.sh GYConfig                  the user tool, against the stand-in sensor
#   bash run.sh LiSPHOST [window [args]]  the factory tool (frmHome) or one of its windows
#   bash run.sh ProfDpExample             the ProfDpClass example, against the stand-in master
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD
export MONO_IOMAP=all
# Windows always sets TEMP: frmHome writes its verify and linearisation files to Environ("TEMP") & "\".
export TEMP=${TEMP:-/tmp}
shim=$top/stubs/ptyshim/bin/ptyshim.so
xunit=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
pids=()
trap 'for p in "${pids[@]}"; do kill "$p" 2>/dev/null || true; done' EXIT

build() {
  mkdir -p "$(dirname "$shim")"
  gcc -shared -fPIC -o "$shim" stubs/ptyshim/ptyshim.c -ldl
  dotnet build LiSP.slnx -nologo -v q
}

# A socat pty pair: the program's end /dev/ttyUSB$1, the device's /dev/standin$(($1+1)) (a name
# Mono's port list leaves out, as it lists only the program's end of real hardware),
# then the stand-in device program $2 (with arguments) on the device's end, waiting until it says
# it is ready, as a real device is powered up before the program starts.
line() {
  local n=$1; shift
  socat pty,raw,echo=0,link=/dev/ttyUSB$n pty,raw,echo=0,link=/dev/standin$((n+1)) & pids+=($!)
  for _ in $(seq 50); do [ -e /dev/standin$((n+1)) ] && break; sleep 0.1; done
  if [ $# -gt 0 ]; then
    local out; out=$(mktemp)
    mono "$top/$1" /dev/standin$((n+1)) "${@:2}" > "$out" & pids+=($!)
    for _ in $(seq 100); do grep -q ready "$out" && break; sleep 0.1; done
    rm -f "$out"
  fi
}

# Windows need a display: without one, an Xvfb of its own on the first free number.
display() {
  if [ -z "${DISPLAY:-}" ]; then
    local n=90
    while [ -e /tmp/.X$n-lock ]; do n=$((n+1)); done
    Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 & pids+=($!)
    for _ in $(seq 100); do [ -S /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
    export DISPLAY=:$n
  fi
}

sensor=stubs/SensorStandIn/bin/Debug/net48/SensorStandIn.exe
adapter=stubs/EtherNetIPAdapter/bin/Debug/net48/EtherNetIPAdapter.exe

case "${1:-test}" in
  test)
    build
    out=$(mktemp)
    status=0
    display
    for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
      LD_PRELOAD=$shim mono "$xunit" "$dll" 2>&1 | tee -a "$out" || status=1
    done
    awk '/Total:/ { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t += $(i+1); if ($i == "Errors:" || $i == "Failed:") f += $(i+1) } }
         END { printf "%d passed, %d failed\n", t - f, f }' "$out"
    exit $status ;;
  GYConfig)
    display
    line 40 $sensor
    cd GYConfig/bin/Debug/net48 && LD_PRELOAD=$shim mono GYConfig.exe ;;
  LiSPHOST)
    display
    case "${2:-frmHome}" in
      Test) line 40 $sensor --echo ;;
      frmHome|frmUserView) line 40 $sensor ;;
      frmEtherNetIP2)
        mono "$top/$adapter" & pids+=($!)
        for _ in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/44818) 2>/dev/null && break; sleep 0.1; done ;;
      frmHART) line 50 stubs/HartStandIn/bin/Debug/net48/HartStandIn.exe ;;
      frmUserView_AB937J) line 52 stubs/AB937JStandIn/bin/Debug/net48/AB937JStandIn.exe ;;
    esac
    cd LiSPHOST/bin/Debug/net48 && LD_PRELOAD=$shim mono LiSPHOST.exe "${@:2}" ;;
  ProfDpExample) mono ProfDpExample/bin/Debug/net48/ProfDpExample.exe ;;
  *) echo "usage: bash run.sh [test | GYConfig | LiSPHOST [window [args]] | ProfDpExample]" >&2; exit 2 ;;
esac
