#!/bin/bash
# Starts the stand-in servers on localhost (each only when its port is not yet answering):
#   dtservice  the maker's web service DTService (stubs/DTService) on port OBRATOR_DTSERVICE_PORT (8081)
#   kproxy     the SMS gateway kProxy (stubs/kProxy) on port OBRATOR_KPROXY_PORT (49840)
#   ftp        FTP server (scripts/ftp-server.py, pyftpdlib) on port OBRATOR_FTP_PORT (2121)
#   smtp       SMTP sink (scripts/smtp-sink.py, aiosmtpd) on port OBRATOR_SMTP_PORT (2525)
# Usage: scripts/servers.sh [all|dtservice|kproxy|ftp|smtp ...]   or   scripts/servers.sh stop
# Data under OBRATOR_DATA (default ~/.obrator): dtservice/, kproxy/, ftp/, mail/; logs and pids in run/.
cd "$(dirname "$0")/.."
export OBRATOR_DATA="${OBRATOR_DATA:-$HOME/.obrator}"
export OBRATOR_SMTP_PORT="${OBRATOR_SMTP_PORT:-2525}"
RUN="$OBRATOR_DATA/run"
mkdir -p "$RUN"

answers() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

# start <name> <port> <command...>: runs the command in the background and waits until the port answers.
start() {
  local name=$1 port=$2; shift 2
  if answers "$port"; then return 0; fi
  setsid "$@" >"$RUN/$name.log" 2>&1 < /dev/null &
  echo $! >"$RUN/$name.pid"
  for i in $(seq 1 60); do
    answers "$port" && return 0
    sleep 0.5
  done
  echo "servers.sh: $name did not start on port $port (see $RUN/$name.log)" >&2
  return 1
}

# asmx <name> <folder> <project> <port>: builds the service into <folder>/bin when needed and hosts it.
asmx() {
  local name=$1 dir=$2 proj=$3 port=$4
  if [ ! -f "$dir/bin/AsmxHost.exe" ] || [ -n "$(find "$dir" -maxdepth 1 -name '*.vb' -newer "$dir/bin/AsmxHost.exe")" ]; then
    dotnet build "$dir/$proj" -nologo -v q -clp:ErrorsOnly >"$RUN/$name-build.log" 2>&1 \
      || { echo "servers.sh: $name does not build (see $RUN/$name-build.log)" >&2; return 1; }
  fi
  start "$name" "$port" mono "$dir/bin/AsmxHost.exe" "$port" "$dir"
}

one() {
  case "$1" in
    dtservice) asmx dtservice stubs/DTService DTService.vbproj "${OBRATOR_DTSERVICE_PORT:-8081}" ;;
    kproxy)    asmx kproxy stubs/kProxy kProxy.vbproj "${OBRATOR_KPROXY_PORT:-49840}" ;;
    ftp)       start ftp "${OBRATOR_FTP_PORT:-2121}" /usr/bin/python3 scripts/ftp-server.py "${OBRATOR_FTP_PORT:-2121}" ;;
    smtp)      start smtp "$OBRATOR_SMTP_PORT" /usr/bin/python3 scripts/smtp-sink.py "$OBRATOR_SMTP_PORT" ;;
    all)       one dtservice && one kproxy && one ftp && one smtp ;;
    stop)      for f in "$RUN"/*.pid; do [ -f "$f" ] && kill -- -"$(cat "$f")" 2>/dev/null; rm -f "$f"; done ;;
    *)         echo "usage: $0 [all|dtservice|kproxy|ftp|smtp|stop]" >&2; return 2 ;;
  esac
}

[ $# -eq 0 ] && set -- all
for s in "$@"; do one "$s" || exit 1; done
