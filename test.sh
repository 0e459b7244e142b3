#!/bin/bash
# Builds everything and runs every test under Mono. Last line: "N passed, N failed".
cd "$(dirname "$0")"
export MONO_IOMAP=all
# A native crash ends the process at once instead of waiting for a debugger backtrace.
export MONO_DEBUG=no-gdb-backtrace
# The user settings of this run (user.config) live in a folder of its own, so runs side by side don't share them.
export XDG_DATA_HOME="$(mktemp -d /tmp/obrator-test-settings.XXXXXX)"
trap 'rm -rf "$XDG_DATA_HOME"' EXIT
./scripts/db.sh || { echo "0 passed, 1 failed"; exit 1; }
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  pgrep -f "Xvfb :99" >/dev/null || (Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &)
  sleep 1
fi
if ! dotnet build Obrator.sln -nologo -v q -clp:ErrorsOnly; then
  echo "build failed"; echo "0 passed, 1 failed"; exit 1
fi
# The stand-in servers (DTService, kProxy, FTP, SMTP) the jobs' tests reach, after the build (it may rewrite their bin/).
./scripts/servers.sh all || { echo "0 passed, 1 failed"; exit 1; }
# The serial device stand-ins on pseudo-terminals, and the Mono configuration that lets SerialPort open those.
./scripts/devices.sh all || { echo "0 passed, 1 failed"; exit 1; }
export MONO_CONFIG="${OBRATOR_DATA:-$HOME/.obrator}/run/mono-config"
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
mkdir -p tests/out
passed=0; failed=0
for dll in tests/*/bin/Debug/*.Tests.dll; do
  name=$(basename "$dll" .dll)
  # Under Mono the process can abort natively (heap corruption found while the test domain is freed) after
  # every test ran and before the result file is written; then the verbose log counts. A run that dies
  # earlier or hangs is run once more before it counts as a failure.
  rm -f "tests/out/$name.xml"
  for attempt in 1 2; do
    timeout -k 20 900 mono "$RUNNER" "$dll" -noshadow -parallel none -verbose -xml "tests/out/$name.xml" 2>&1 | tee "tests/out/$name.log"
    [ -f "tests/out/$name.xml" ] && break
    grep -q "^  Finished: *$name\$" "tests/out/$name.log" && break
    echo "$name: no result (crashed or timed out), attempt $attempt"
  done
  if [ -f "tests/out/$name.xml" ]; then
    p=$(grep -o '<assembly [^>]*' "tests/out/$name.xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
    f=$(grep -o '<assembly [^>]*' "tests/out/$name.xml" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
    passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
  elif grep -q "^  Finished: *$name\$" "tests/out/$name.log"; then
    f=$(grep -c '\[FAIL\]$' "tests/out/$name.log")
    p=$(( $(grep -c '\[FINISHED\] Time:' "tests/out/$name.log") - f ))
    echo "$name: all tests ran, the runner died after them: $p passed, $f failed"
    passed=$((passed + p)); failed=$((failed + f))
  else
    failed=$((failed + 1))
  fi
  rm -f "tests/out/$name.xml" "tests/out/$name.log"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
