#!/usr/bin/env bash
# Starts slip21a with its devices stood in: the XBee coordinator on /dev/ttyUSB0 (xbee.py), the
# MCU/DSO on /dev/ttyUSB1 (mcu.py, through a socat pty pair), an SMTP server on 127.0.0.1:2525
# for the alarm (Python's smtpd), and the program itself through SerialPump with the pty shim,
# in the working folder WORKDIR (default ~/slip21a-work). Stops them all when the program ends.
# XBEE_COUNTS (per device "ad0,ad1,ad2,ad3") and MCU_VALUES set what the devices answer.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
top=$(dirname "$here")
work=${1:-$HOME/slip21a-work}
bin=$top/src/bin/Debug/net48
dotnet build "$top/src/slip21a.vbproj" -nologo -v q
dotnet build "$here/SerialPump/SerialPump.vbproj" -nologo -v q
gcc -shared -fPIC -O2 -o "$here/ptyshim.so" "$here/ptyshim.c" -ldl
mkdir -p "$work"
[ -f "$work/Slip21-Device.txt" ] || cp "$bin/Slip21-Device.txt" "$work/"
pids=()
trap 'kill "${pids[@]}" 2>/dev/null' EXIT
python3 "$here/xbee.py" /dev/ttyUSB0 "$work/Slip21-Device.txt" ${XBEE_COUNTS:-620,690,700,330} & pids+=($!)
socat pty,raw,echo=0,link=/dev/ttyUSB1 pty,raw,echo=0,link=/tmp/slip21a-mcu & pids+=($!)
sleep 1
python3 "$here/mcu.py" /tmp/slip21a-mcu ${MCU_VALUES:-512 600 700 800} & pids+=($!)
python3 -m smtpd -n -c DebuggingServer 127.0.0.1:2525 & pids+=($!)
cd "$work"
LD_PRELOAD="$here/ptyshim.so" MONO_IOMAP=all mono "$here/SerialPump/bin/Debug/net48/SerialPump.exe" "$bin/slip21a.exe"
