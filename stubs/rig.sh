#!/bin/sh
# Stand-in for the transceiver: a pair of pseudo-terminals. The program opens the one at PATH
# (its Port_CIV); each block of bytes that arrives at the other end, the rig's, is printed in hex.
# Usage: rig.sh PATH    (the rig's end is PATH.rig)
port=${1:?usage: rig.sh PATH}
socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$port.rig" &
socat_pid=$!
while [ ! -e "$port.rig" ]; do sleep 0.1; done
perl -e '$| = 1; while (sysread(STDIN, $b, 256)) { print join(" ", map { sprintf "%02X", ord } split //, $b), "\n" }' < "$port.rig" &
trap 'kill $socat_pid $! 2>/dev/null; exit' INT TERM
wait
