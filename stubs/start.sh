#!/bin/sh
# Starts TimeRadio with its stand-ins: the local web stand-in on 127.0.0.1:8642 serving the folder
# given as the first argument (./web when none), the program pointed at it by http_proxy, and the
# stand-in browser, regedit.exe and cmd.exe of stubs/path first on PATH. The web stand-in stops
# when the program, or the instance a restart put in its place, has ended.
stubs=$(cd "$(dirname "$0")" && pwd)
out=$stubs/../src/bin/Debug/net48
web=$(mkdir -p "${1:-web}" && cd "${1:-web}" && pwd)
mono "$out/Stubs.exe" serve "$web" 8642 &
server=$!
trap 'kill $server' EXIT
(cd "$out" && PATH="$stubs/path:$PATH" http_proxy=http://127.0.0.1:8642 MONO_IOMAP=all mono TimeRadio.exe)
while pgrep -f "net48/TimeRadio.exe" >/dev/null; do sleep 1; done
