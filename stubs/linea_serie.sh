#!/usr/bin/env bash
# Stand-in for the Bluetooth serial line to the NXT brick: socat links two pseudo-terminals,
# NXT_PC (the program's end) and NXT_BRICK (the brick's end), and MONO_CONFIG points mono at a
# copy of its config in which SerialPort.Open's DTR/RTS call, which a pty lacks, succeeds.
# Use: stubs/linea_serie.sh COMMAND [ARGS...]  runs COMMAND with the three set, then ends the line.
set -u
dir=$(mktemp -d)
sed 's|^\(\s*\)\(<dllmap dll="MonoPosixHelper"\)|\1<dllmap dll="MonoPosixHelper" os="!windows"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>\n\1\2|' \
    /etc/mono/config > "$dir/config"
export MONO_CONFIG="$dir/config" NXT_PC="$dir/pc" NXT_BRICK="$dir/brick"
socat pty,raw,echo=0,link="$NXT_PC" pty,raw,echo=0,link="$NXT_BRICK" &
socat_pid=$!
trap 'kill "$socat_pid" 2>/dev/null; rm -rf "$dir"' EXIT
trap 'exit 143' TERM INT HUP
for _ in $(seq 50); do [ -e "$NXT_PC" ] && [ -e "$NXT_BRICK" ] && break; sleep 0.1; done
"$@"
