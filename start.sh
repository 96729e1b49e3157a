#!/usr/bin/env bash
# Starts one program under mono: ./start.sh torvira (module editor) or ./start.sh solmenia (module
# manager). Starts the content-server stand-in stubs/kappaweb on 127.0.0.1:$KAPPAWEB_PORT (8765
# unless set), sends the program's web requests through it, and stops it when the program exits.
# Uses the current DISPLAY, or an Xvfb of its own when there is none. Installs Debian's xclip, which
# the editor's clipboard stand-in (stubs/MyClipboard.vb) runs, when it is missing.
set -eu
cd "$(dirname "$0")"
case "${1:-}" in
  torvira) exe=002_torvira/src/bin/Debug/torvira.exe ;;
  solmenia) exe=001_solmenia/src/bin/Debug/solmenia.exe ;;
  *) echo "usage: ./start.sh torvira|solmenia" >&2; exit 2 ;;
esac
dpkg -s xclip >/dev/null 2>&1 || (apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq xclip >/dev/null)
[ -f "$exe" ] && [ -f stubs/kappaweb/bin/Debug/kappaweb.exe ] || dotnet build tests/tests.vbproj -nologo -v q
port=${KAPPAWEB_PORT:-8765}
mono stubs/kappaweb/bin/Debug/kappaweb.exe "$port" & server=$!
pids=$server
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 & pids="$pids $!"
  export DISPLAY=:98
fi
trap 'kill $pids 2>/dev/null' EXIT
sleep 1
FONTCONFIG_FILE="$PWD/fonts.conf" MONO_IOMAP=all http_proxy=http://127.0.0.1:$port mono "$exe"
