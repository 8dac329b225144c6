#!/bin/bash
# STAND-IN: the cables to the module. Two socat pty pairs stand in for the serial cable and the USB
# HID link between the program and the module's stand-in (stubs/BmsSim).
#   stubs/cable.sh start [DIR]   creates DIR/ttyBMS <-> DIR/ttyPC (serial) and
#                                DIR/usbBMS <-> DIR/usbPC (USB reports); DIR defaults to /tmp/bmscable
#   stubs/cable.sh stop [DIR]    stops the two socat processes started for DIR
# BmsSim opens the *BMS ends; the program opens ttyPC (PortName, with LD_PRELOAD of
# stubs/serial/ptyshim.so) and usbPC (USBPath).
dir=${2:-/tmp/bmscable}
case "$1" in
start)
    mkdir -p "$dir"
    socat pty,raw,echo=0,link="$dir/ttyBMS" pty,raw,echo=0,link="$dir/ttyPC" & echo $! >"$dir/cable.pids"
    socat pty,raw,echo=0,link="$dir/usbBMS" pty,raw,echo=0,link="$dir/usbPC" & echo $! >>"$dir/cable.pids"
    for i in $(seq 50); do
        [ -e "$dir/ttyBMS" ] && [ -e "$dir/ttyPC" ] && [ -e "$dir/usbBMS" ] && [ -e "$dir/usbPC" ] && exit 0
        sleep 0.1
    done
    echo "cable.sh: pty links did not appear in $dir" >&2; exit 1 ;;
stop)
    [ -f "$dir/cable.pids" ] && kill $(cat "$dir/cable.pids") 2>/dev/null
    rm -f "$dir/cable.pids" ;;
*)
    echo "usage: $0 start|stop [DIR]" >&2; exit 2 ;;
esac
