#!/usr/bin/env bash
# Stand-in for the LED board and its RS-232C line, part 1 of 2 (part 2 is ptyioctl.c).
#
# The board's end of the line: makes a pseudo-terminal at the path given first (say
# /tmp/ledboard), for the editor to open as its port, and appends every byte that arrives there
# to the file given second (say /tmp/ledboard.bin). Runs until it is stopped.
#
#   bash stubs/ledboard.sh /tmp/ledboard /tmp/ledboard.bin
set -eu
exec socat -u "pty,link=$1,raw,echo=0" "open:$2,creat,append"
