#!/usr/bin/env bash
# Installs what is missing (Debian's Mono, Xvfb, openbox), builds, then starts the program
# with the message server's stand-in beside it (bash run.sh), or runs the tests (bash run.sh test).
set -e
cd "$(dirname "$0")"
need=""
[ -e /usr/lib/mono/4.5/System.Windows.Forms.dll ] && command -v mono >/dev/null || need="mono-devel libmono-system-windows-forms4.0-cil"
command -v Xvfb >/dev/null || need="$need xvfb"
command -v openbox >/dev/null || need="$need openbox"
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
export MONO_IOMAP=all
trap 'kill $(jobs -p) 2>/dev/null || true' EXIT

display() {
  # a display of its own, with a window manager so that a window can be minimised
  n=99; while [ -e /tmp/.X11-unix/X$n ]; do n=$((n+1)); done
  Xvfb :$n -screen 0 1024x768x24 >/dev/null 2>&1 &
  sleep 1; export DISPLAY=:$n
  openbox >/dev/null 2>&1 &
  sleep 1
}

if [ "$1" = test ]; then
  dotnet build tests/ChatDBElvetiaSoftware.Tests.vbproj -nologo -v q
  display
  set +e
  mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/ChatDBElvetiaSoftware.Tests.dll -parallel none -noappdomain | tee /tmp/chatdb-tests.log
  status=${PIPESTATUS[0]}
  sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/chatdb-tests.log |
    while read -r total errors failed skipped; do
      echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
    done
  exit $status
fi

dotnet build src/ChatDBElvetiaSoftware.vbproj -nologo -v q
dotnet build stubs/MessageServer.vbproj -nologo -v q
[ -n "$DISPLAY" ] || display
mkdir -p "messages/Chat Dropbox"
mono stubs/bin/Debug/net48/MessageServer.exe messages 8642 &
http_proxy=http://127.0.0.1:8642/ mono src/bin/Debug/net48/ChatDBElvetiaSoftware.exe "$@"
