#!/usr/bin/env bash
# Stand-in for the ZigBee gateway board at the far end of the serial cable, which is not here.
# socat makes a pseudo-terminal pair and links the program's end at the port given (default
# /dev/ttyUSB0), which GetPortNames lists. Every byte the program sends is printed here in hex;
# each line of hex typed here, such as 02 A3 03 00 A0, is sent to the program as those bytes.
export LC_ALL=C
port=${1:-/dev/ttyUSB0}
echo "gateway stand-in on $port: type frames in hex, one or more a line"
while read -r line; do
  printf "$(printf '%s' "$line" | tr -cd '0-9A-Fa-f' | sed 's/../\\x&/g')"
done | socat - "pty,raw,echo=0,link=$port" | while :; do
  if IFS= read -r -d '' -n 1 -t 0.2 byte; then printf '%02X ' "'$byte"; shown=1
  elif [ $? -gt 128 ]; then [ -n "${shown-}" ] && echo && shown=; else break; fi
done
