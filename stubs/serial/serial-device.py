#!/usr/bin/env python3
"""Stands in for a serial device on the other end of Market.exe's COM port, over a pty.

    serial-device.py cas    LINK     a CAS scale (CasComPort.vb): ENQ (0x05) is answered with ACK (0x06),
                                     DC1 (0x11) with the weight packet
                                     SOH STX 'S' ' ' <weight, 6 chars> 'kg' BCC ETX EOT.
                                     What lies on the scale is read at each request from the file
                                     scale.weight in the devices folder (one number in kg, "1.235" or
                                     "1,235"; no file: 0), as for the ATOL scale stand-in.
    serial-device.py escpos LINK     an ESC/POS receipt printer (printDocs.vb, displays.vb): the bytes are
                                     decoded from code page 866 and the text is appended to
                                     printer-escpos.journal.txt in the devices folder; ESC @, ESC ! n,
                                     ESC a n, ESC t n, ESC R n, ESC = n are dropped, GS V n writes a cut line.

LINK is the name the program opens: a symlink to the pty is made there (Mono opens PortName "COM7" as
the file ./COM7 of the program's working folder, so e.g. LINK = <folder of Market.exe>/COM7; the
receipt printer takes its port name as it stands, so it can also be an absolute path).
Devices folder: $DEVICES_JOURNAL_DIR, else the current folder.
Prints "ready <pty>" when the link exists; runs until killed (SIGTERM/SIGINT), then removes the link.
Mono needs the modem-ioctl preload library to open a pty as a serial port: see modem-ioctl.c.
"""
import os
import select
import signal
import sys
import tty

ENQ, ACK, DC1, SOH, STX, ETX, EOT, ESC, GS = 0x05, 0x06, 0x11, 0x01, 0x02, 0x03, 0x04, 0x1B, 0x1D
CUT_LINE = "------------------ отрезка ------------------"


def devices_dir():
    d = os.environ.get("DEVICES_JOURNAL_DIR") or "."
    os.makedirs(d, exist_ok=True)
    return d


def read_weight():
    try:
        with open(os.path.join(devices_dir(), "scale.weight"), encoding="utf-8") as f:
            return float(f.read().strip().replace(",", "."))
    except FileNotFoundError:
        return 0.0


def cas_packet(weight):
    text = f"{weight:6.3f}"
    if len(text) > 6:
        text = f"{weight:6.2f}"[:6]
    body = b"S " + text.encode("ascii") + b"kg"
    bcc = 0
    for b in body:
        bcc ^= b
    return bytes([SOH, STX]) + body + bytes([bcc, ETX, EOT])


class Cas:
    def feed(self, data, master):
        for b in data:
            if b == ENQ:
                os.write(master, bytes([ACK]))
            elif b == DC1:
                os.write(master, cas_packet(read_weight()))


class EscPos:
    """Keeps an unfinished command between reads; writes whole lines to the journal."""

    def __init__(self):
        self.pending = b""
        self.journal = os.path.join(devices_dir(), "printer-escpos.journal.txt")

    def write(self, text):
        with open(self.journal, "a", encoding="utf-8") as f:
            f.write(text)

    def feed(self, data, master):
        buf = self.pending + data
        out = bytearray()
        i = 0
        while i < len(buf):
            b = buf[i]
            if b in (ESC, GS):
                if i + 1 >= len(buf):
                    break
                cmd = buf[i + 1]
                size = 2 if (b == ESC and cmd == ord("@")) else 3
                if i + size > len(buf):
                    break
                if b == GS and cmd == ord("V"):
                    out += b"\n" if out and not out.endswith(b"\n") else b""
                    out += CUT_LINE.encode("cp866") + b"\n"
                i += size
                continue
            if b != 0x0D:
                out.append(b)
            i += 1
        self.pending = buf[i:]
        if out:
            self.write(out.decode("cp866"))


def main():
    if len(sys.argv) != 3 or sys.argv[1] not in ("cas", "escpos"):
        sys.exit(__doc__)
    kind, link = sys.argv[1], sys.argv[2]
    master, slave = os.openpty()      # the slave stays open here, so the master never sees EIO
    tty.setraw(slave)
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)

    def stop(*_):
        if os.path.islink(link):
            os.remove(link)
        sys.exit(0)

    signal.signal(signal.SIGTERM, stop)
    signal.signal(signal.SIGINT, stop)
    device = Cas() if kind == "cas" else EscPos()
    print("ready", os.ttyname(slave), flush=True)
    while True:
        select.select([master], [], [])
        device.feed(os.read(master, 4096), master)


if __name__ == "__main__":
    main()
