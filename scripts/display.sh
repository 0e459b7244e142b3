#!/bin/bash
# Starts Xvfb on display ${1:-:99} unless it already runs. With no DISPLAY set, start.sh and test.sh use :99.
D="${1:-:99}"
if ! xdpyinfo -display "$D" >/dev/null 2>&1 && ! pgrep -f "Xvfb $D( |$)" >/dev/null; then
  setsid Xvfb "$D" -screen 0 1280x1024x24 >/dev/null 2>&1 < /dev/null &
  for i in $(seq 1 20); do [ -e "/tmp/.X11-unix/X${D#:}" ] && break; sleep 0.25; done
fi
