#!/usr/bin/env bash
# Builds both programs, the stand-in server and the tests, then runs the tests under mono in Xvfb.
# Installs what is missing first (Debian's mono-complete, xvfb, libgdiplus, fonts-liberation, xclip;
# NuGet restores the rest).
set -eu
cd "$(dirname "$0")"
missing=""
for p in mono-complete xvfb libgdiplus fonts-liberation xclip; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
dotnet build tests/tests.vbproj -nologo -v q
export FONTCONFIG_FILE="$PWD/fonts.conf"
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
  trap 'kill $xvfb' EXIT
  export DISPLAY=:97
  sleep 1
fi
out=$(mktemp)
rc=0
tests/correr.sh "$@" | tee "$out" || rc=$?
line=$(grep -E 'Total: [0-9]+' "$out" | tail -1)
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
[ "$rc" -eq 0 ] && [ -n "$line" ] && [ "$failed" -eq 0 ] && [ "$errors" -eq 0 ]
