#!/bin/bash
# Starts the serial device stand-ins, each on a pseudo-terminal made by socat (a new session each time the program
# opens the port):
#   analog  the analogue-disc reader (stubs/AnalogReaderDevice) on OBRATOR_ANALOG_PORT (/tmp/obrator-analogreader,
#           the program's setting Serial_PortName), sending the disc in OBRATOR_ANALOG_DISC
#           (stubs/AnalogReaderDevice/data/disc.txt)
#   vu      a vehicle unit (stubs/VuDevice) on OBRATOR_VU_PORT (/dev/ttyUSB82), downloading the VU file
#           OBRATOR_VU_FILE ($OBRATOR_DATA/devices/vu.ddd, read at each session; none there = no VU answers)
# The VU port is a link in /dev (the download checks the port among those Mono lists: /dev/ttyS*, ttyUSB*, ttyACM*);
# where /dev is not writable it goes to $OBRATOR_DATA/devices. Mono 6.8 cannot open a pseudo-terminal as a serial port (setting DTR/RTS fails there):
# $OBRATOR_DATA/run/mono-config, made here, is Mono's configuration with that call made a no-op; start.sh and
# test.sh export it as MONO_CONFIG.
# Usage: scripts/devices.sh [all|analog|vu ...]   or   scripts/devices.sh stop
cd "$(dirname "$0")/.."
export OBRATOR_DATA="${OBRATOR_DATA:-$HOME/.obrator}"
RUN="$OBRATOR_DATA/run"
DEV="$OBRATOR_DATA/devices"
mkdir -p "$RUN" "$DEV"
if [ -w /dev ]; then PORTS=/dev; else PORTS="$DEV"; fi

# Mono's configuration, with set_signal (DTR/RTS, which pseudo-terminals lack) answered by abs(): success.
if [ ! -f "$RUN/mono-config" ] || [ /etc/mono/config -nt "$RUN/mono-config" ]; then
  sed 's#^\(\s*\)<dllmap dll="MonoPosixHelper" target=#\1<dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>\n\1<dllmap dll="MonoPosixHelper" target=#' \
    /etc/mono/config > "$RUN/mono-config"
fi

build() {
  local dir=$1 proj=$2 exe=$3
  if [ ! -f "$dir/bin/Debug/$exe" ] || [ -n "$(find "$dir" -maxdepth 1 -name '*.vb' -newer "$dir/bin/Debug/$exe")" ]; then
    dotnet build "$dir/$proj" -nologo -v q -clp:ErrorsOnly >"$RUN/$exe-build.log" 2>&1 \
      || { echo "devices.sh: $dir does not build (see $RUN/$exe-build.log)" >&2; return 1; }
  fi
}

# device <name> <port link> <command...>: socat joins the command to a new pseudo-terminal at <port link> each time
# the program opens it (socat looks every 50 ms). EARLY=1: the command starts before the program opens the port, and
# what it has sent by then arrives at once (the disc reader announces itself within the 600 ms AnalogReader waits).
device() {
  local name=$1 link=$2; shift 2
  if [ -f "$RUN/$name.pid" ] && kill -0 "$(cat "$RUN/$name.pid")" 2>/dev/null; then return 0; fi
  local pty="pty,link=$link,raw,echo=0,wait-slave,pty-interval=0.05"
  if [ -n "$EARLY" ]; then
    setsid bash -c 'while true; do socat "EXEC:$1" "$0" ; sleep 0.2; done' "$pty" "$*" >"$RUN/$name.log" 2>&1 < /dev/null &
  else
    setsid bash -c 'while true; do socat "$0" "EXEC:$1" ; sleep 0.2; done' "$pty" "$*" >"$RUN/$name.log" 2>&1 < /dev/null &
  fi
  echo $! >"$RUN/$name.pid"
  for i in $(seq 1 20); do [ -e "$link" ] && return 0; sleep 0.25; done
  echo "devices.sh: $name did not make $link (see $RUN/$name.log)" >&2
  return 1
}

one() {
  case "$1" in
    analog)
      build stubs/AnalogReaderDevice AnalogReaderDevice.vbproj AnalogReaderDevice.exe || return 1
      EARLY=1 device analog "${OBRATOR_ANALOG_PORT:-/tmp/obrator-analogreader}" mono "$PWD/stubs/AnalogReaderDevice/bin/Debug/AnalogReaderDevice.exe" \
        "${OBRATOR_ANALOG_DISC:-$PWD/stubs/AnalogReaderDevice/data/disc.txt}" ;;
    vu)
      build stubs/VuDevice VuDevice.vbproj VuDevice.exe || return 1
      device vu "${OBRATOR_VU_PORT:-$PORTS/ttyUSB82}" mono "$PWD/stubs/VuDevice/bin/Debug/VuDevice.exe" \
        "${OBRATOR_VU_FILE:-$DEV/vu.ddd}" ;;
    all)  one analog && one vu ;;
    stop) for n in analog vu; do
            [ -f "$RUN/$n.pid" ] && kill -- -"$(cat "$RUN/$n.pid")" 2>/dev/null; rm -f "$RUN/$n.pid"
          done ;;
    *)    echo "usage: $0 [all|analog|vu|stop]" >&2; return 2 ;;
  esac
}

[ $# -eq 0 ] && set -- all
for s in "$@"; do one "$s" || exit 1; done
