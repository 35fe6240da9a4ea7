#!/usr/bin/env python3
"""Stand-in for the MCU and the oscilloscope (DSO) on a serial port, at the other end of a pty
pair. "M<n>?" (CRLF, the MCU) is answered with the echoed line and n lines of E-notation
counts; "MEASU:MEAS<k>:VAL?" (CR, the DSO) with one E-notation value; any other line is echoed.

usage: mcu.py PEER V1 [V2 V3 V4]   (the values, counts 0-1023 for the MCU)"""
import re, sys

def main(argv):
    peer, values = argv[0], [float(v) for v in argv[1:]]
    with open(peer, "r+b", buffering=0) as port:
        line = b""
        while True:
            c = port.read(1)
            if not c:
                break
            if c not in b"\r\n":
                line += c
                continue
            text, line = line.decode("ascii", "replace"), b""
            if not text:
                continue
            m = re.fullmatch(r"M(\d+)\?", text)
            k = re.fullmatch(r"MEASU:MEAS(\d+):VAL\?", text)
            if m:
                reply = text + "\r\n" + "".join("%E\r\n" % values[i % len(values)] for i in range(int(m.group(1))))
            elif k:
                reply = "%E\r\n" % values[(int(k.group(1)) - 1) % len(values)]
            else:
                reply = text + "\r\n"
            port.write(reply.encode("ascii"))

if __name__ == "__main__":
    main(sys.argv[1:])
