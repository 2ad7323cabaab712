#!/usr/bin/env bash
# The roof for the Dome example: it watches the roof relays of the MiveVia stand-in (its state
# file) and, as a roof would, leaves its end sensor when the relays start a move and reaches the
# other end sensor (in the inputs file) three seconds later. It ends with the client (pid $3).
inputs=$1 state=$2 client=$3
relays() { local o; o=$(sed -n 's/^outputs=//p' "$state" 2>/dev/null); echo $(( ${o:-0} & 12 )); }
while kill -0 "$client" 2>/dev/null; do
    moving=$(relays)
    if [ "$moving" -ne 0 ]; then
        : > "$inputs"
        sleep 3
        if [ "$moving" -eq 12 ]; then echo I3=1 > "$inputs"; else echo I4=1 > "$inputs"; fi
        while [ "$(relays)" -eq "$moving" ] && kill -0 "$client" 2>/dev/null; do sleep 0.2; done
    fi
    sleep 0.2
done
