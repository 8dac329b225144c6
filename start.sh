#!/usr/bin/env bash
# Starts the program with its stand-ins: the serial and USB cables (socat pty pairs), the module's
# stand-in stubs/BmsSim and the update server's stand-in; stops them when the program ends.
# Lines typed into $CABLE/sim.in reach BmsSim, e.g.  echo "set 104 1" > /tmp/bmscable/sim.in
set -u
cd "$(dirname "$0")"
root=$PWD
CABLE=${CABLE:-/tmp/bmscable}
UPDATE_PORT=${UPDATE_PORT:-8090}
exe=HP16S100/bin/Debug/net48/HP16S100.exe
dotnet build HP16S100.sln -nologo -v q >/dev/null || { echo "start.sh: build failed" >&2; exit 1; }
gcc -shared -fPIC -o stubs/serial/ptyshim.so stubs/serial/ptyshim.c -ldl || exit 1

cleanup() {
    exec 3>&-
    kill $sim $web 2>/dev/null
    bash stubs/cable.sh stop "$CABLE"
}
bash stubs/cable.sh start "$CABLE" || exit 1
rm -f "$CABLE/sim.in"; mkfifo "$CABLE/sim.in"
mono stubs/BmsSim/bin/Debug/net48/BmsSim.exe --serial "$CABLE/ttyBMS" --usb "$CABLE/usbBMS" <"$CABLE/sim.in" >"$CABLE/sim.log" &
sim=$!
exec 3>"$CABLE/sim.in"
python3 stubs/update/serve.py "$UPDATE_PORT" >/dev/null 2>&1 &
web=$!
trap cleanup EXIT

init=$(dirname "$exe")/Init.xml
[ -f "$init" ] || cat >"$init" <<XML
<Init>
  <PortName>$CABLE/ttyPC</PortName>
  <USBPath>$CABLE/usbPC</USBPath>
  <UpdateHost>127.0.0.1:$UPDATE_PORT</UpdateHost>
</Init>
XML
LD_PRELOAD=$root/stubs/serial/ptyshim.so MONO_IOMAP=all mono "$exe"
