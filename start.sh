#!/bin/bash
# Starts, on this machine only, what the program needs and then the program:
#   the private MariaDB (scripts/db.sh) with the base schema when the database is empty (scripts/schema.sh),
#   the stand-in servers DTService, kProxy, FTP and SMTP (scripts/servers.sh),
#   the serial device stand-ins on pseudo-terminals (scripts/devices.sh; MONO_CONFIG lets Mono open them),
#   a display (Xvfb :99, scripts/display.sh) when DISPLAY is not set,
#   then 005_Obrator/src/bin/Debug/Obrator.exe under Mono (MONO_IOMAP=all: the code writes Windows paths).
# Data of the servers and devices: OBRATOR_DATA (default ~/.obrator).
cd "$(dirname "$0")"
export OBRATOR_DATA="${OBRATOR_DATA:-$HOME/.obrator}"
./scripts/db.sh || { echo "start.sh: the database did not start" >&2; exit 1; }
./scripts/schema.sh || exit 1
./scripts/servers.sh all || exit 1
./scripts/devices.sh all || exit 1
export MONO_CONFIG="$OBRATOR_DATA/run/mono-config"
# The program's default folders ("~/obrator/..." in its settings), as an installation leaves them: the
# disc import lists and writes the scanned images' folder without creating it.
mkdir -p "$HOME/obrator/professional/img-tmp" "$HOME/obrator/temp" "$HOME/obrator/backup" "$HOME/obrator/log"
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  ./scripts/display.sh "$DISPLAY"
fi
if grep -q '<Compile Remove="\*\*/\*.vb" />' 005_Obrator/src/Obrator.vbproj; then
  echo "start.sh: 005_Obrator does not compile yet (its files wait for their issues); the servers are up, the program is not started." >&2
  exit 1
fi
EXE=005_Obrator/src/bin/Debug/Obrator.exe
# Built each time (incrementally), so a start after a pull never runs an older build.
dotnet build 005_Obrator/src/Obrator.vbproj -nologo -v q -clp:ErrorsOnly || { echo "start.sh: 005_Obrator does not build" >&2; exit 1; }
cd "$(dirname "$EXE")"
export MONO_IOMAP=all
exec mono Obrator.exe "$@"
