#!/bin/sh
# Stand-in for the scale (a device): vaha.sh PORT WEIGHT... writes each weight as one scale line into
# the FIFO COM<PORT> in the working folder, which it makes when it is missing, about 0.1 s apart.
port="COM$1"
shift
[ -p "$port" ] || mkfifo "$port"
exec 3>"$port"
for weight in "$@"; do
    printf 'ST,GS,01,+%skg\r\n' "$weight" >&3
    sleep 0.1
done
