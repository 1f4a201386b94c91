#!/usr/bin/env bash
# ./run.sh start: builds aucspy and starts it under Mono.  ./run.sh test: builds and runs the tests.
# Both start the stand-in for the eBay and update sites (stubs/web) on 127.0.0.1 and point the
# program at it through http_proxy, then stop it; Xvfb brings up a display where none is set.
set -eu
cd "$(dirname "$0")"
port=${AUCSPY_WEB_PORT:-8089}
dotnet build stubs/web -nologo -v q
dotnet build "$([ "${1:-start}" = test ] && echo tests || echo src)" -nologo -v q
(cd stubs/web && exec mono bin/Debug/net48/web.exe "$port") &
trap "kill $!" EXIT
export http_proxy=http://127.0.0.1:$port
# -noreset: an X server resets when its last client leaves, and drops a connection that comes in
# meanwhile; System.Drawing opens and closes the display just before Windows Forms opens it.
display() { if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" "$@"; fi; }
case "${1:-start}" in
  test) shift; display dotnet test tests --no-build "$@" ;;
  *) display mono src/bin/Debug/net48/aucspy.exe ;;
esac
