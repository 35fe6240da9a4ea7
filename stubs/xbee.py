#!/usr/bin/env python3
"""Stand-in for an XBee coordinator on a serial port: every PERIOD seconds it writes one API
frame 0x92 (I/O sample: AD0-AD3) for each end device (E line) of a Slip21-Device.txt. It owns a
pty whose other end is linked as PORT (e.g. /dev/ttyUSB0) and, like a real device, sends only
while that port is open, so that no stale half frame waits for the program. The four 10-bit
analog counts of each device come from the arguments.

usage: xbee.py PORT DEVICE_FILE COUNTS [COUNTS ...] [--period S]
  COUNTS: "ad0,ad1,ad2,ad3" for the first, second, ... end device (the last repeats)."""
import os, pty, select, sys, time, tty

def frame(serial_low, address16, counts):
    body = bytes([0x92, 0x00, 0x13, 0xA2, 0x00]) + serial_low.to_bytes(4, "big") \
        + address16.to_bytes(2, "big") + bytes([0x41, 0x01, 0x00, 0x00, 0x0F])
    for c in counts:
        body += int(c).to_bytes(2, "big")
    return bytes([0x7E]) + len(body).to_bytes(2, "big") + body + bytes([0xFF - (sum(body) & 0xFF)])

def main(argv):
    period = 5.0
    if "--period" in argv:
        i = argv.index("--period")
        period = float(argv[i + 1])
        del argv[i:i + 2]
    link, device_file, groups = argv[0], argv[1], [g.split(",") for g in argv[2:]]
    with open(device_file) as f:
        devices = [int(line.split()[1], 16) for line in f if line[:1] in "eE"]
    master, slave = pty.openpty()
    tty.setraw(slave)
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)
    os.close(slave)
    hangup = select.poll()
    hangup.register(master, select.POLLHUP)
    while True:
        for n, serial_low in enumerate(devices):
            if not hangup.poll(0):
                os.write(master, frame(serial_low, 0x1000 + n, groups[min(n, len(groups) - 1)]))
            time.sleep(0.2)
        time.sleep(period)

if __name__ == "__main__":
    main(sys.argv[1:])
