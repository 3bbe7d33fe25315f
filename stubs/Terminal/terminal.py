#!/usr/bin/env python3
"""Stand-in for RenraTro's data terminal (a device): plays it on the device end of a serial line,
e.g. the far end of a socat pseudo-terminal pair, for the Transfer menu's four forms.

  terminal.py DEVICE FOLDER [--version VZ9K|V106] [--nak N] [--hangup N]

FOLDER holds what the terminal keeps: application.dat (the application it was sent and sends back),
lookup.txt (the lookup lines it was sent), records.txt (the data records it sends, one a line) and
clock.txt (the "Time..." clock the host sent). --nak N answers NAK to the first arrival of packet N,
as a noisy line would. --hangup N ends the terminal once it has sent N packets of an upload, as a
pulled cable would (a test then takes the pty pair away as well).

Protocol (all replies in one write):
  VERSION\\r -> VZ9K\\r or V106\\r, then the next 7 bytes: the start command (ZEBEX.0x80 after VZ9K,
  CIPHER\\r after V106) -> ACK\\r and 103-byte packets (100 data bytes, 16-bit sum high/low, sequence
  byte) each answered ACK\\r or NAK\\r; or AGXUP#\\r -> ASKPASSWORD\\r, the 6-byte password -> v8000\\r,
  VerACK\\r -> packet 0, AGXTRAN#n\\r -> packet n+1 ... then OVER\\r.
  CIPHER\\r -> ACK\\r, then lines (text, sum high, sum low, 0x0D) -> ACK\\r or NAK\\r, OVER\\r -> ACK\\r.
  READ\\r -> ACK\\r, then per host ACK\\r one record (length, text, sum high, sum low, 0x0D), then OVER\\r;
  the host's Time...\\r is kept.
"""
import os
import select
import sys
import termios
import tty

ACK, NAK, OVER = b"ACK\r", b"NAK\r", b"OVER\r"


class Timeout(Exception):
    pass


class Terminal:
    def __init__(self, device, folder, version, nak, hangup):
        self.fd = os.open(device, os.O_RDWR | os.O_NOCTTY)
        tty.setraw(self.fd, termios.TCSANOW)
        self.folder, self.version, self.nak, self.hangup = folder, version, nak, hangup
        self.buf = b""

    def path(self, name):
        return os.path.join(self.folder, name)

    def send(self, data):
        os.write(self.fd, data)

    def read(self, n, timeout):
        while len(self.buf) < n:
            if not select.select([self.fd], [], [], timeout)[0]:
                raise Timeout()
            self.buf += os.read(self.fd, 4096)
        data, self.buf = self.buf[:n], self.buf[n:]
        return data

    def token(self, timeout):
        while b"\r" not in self.buf:
            if not select.select([self.fd], [], [], timeout)[0]:
                raise Timeout()
            self.buf += os.read(self.fd, 4096)
        i = self.buf.index(b"\r") + 1
        data, self.buf = self.buf[:i], self.buf[i:]
        return data

    @staticmethod
    def sum16(data):
        s = sum(data) & 0xFFFF
        return bytes([s >> 8, s & 0xFF])

    def run(self):
        while True:
            self.buf = b""
            try:
                cmd = self.token(None)
                if cmd.endswith(b"VERSION\r"):
                    self.send(self.version.encode() + b"\r")
                    start = self.read(7, 2)
                    if start == b"AGXUP#\r":
                        self.upload()
                    elif start == (b"ZEBEX.\x80" if self.version == "VZ9K" else b"CIPHER\r"):
                        self.send(ACK)
                        self.receive_application()
                elif cmd.endswith(b"CIPHER\r"):
                    self.send(ACK)
                    self.receive_lookup()
                elif cmd.endswith(b"READ\r"):
                    self.send(ACK)
                    self.send_records()
            except Timeout:
                pass

    def receive_application(self):
        data, seq = b"", 0
        while seq < (327 if self.version == "VZ9K" else 300):
            packet = self.read(103, 5)
            body = packet[:100]
            if packet[100:102] != self.sum16(body) or packet[102] != seq % 256 or self.nak == seq:
                self.nak = -1 if self.nak == seq else self.nak
                self.send(NAK)
                continue
            data += body
            seq += 1
            with open(self.path("application.dat"), "wb") as f:
                f.write(data)
            self.send(ACK)

    def upload(self):
        self.send(b"ASKPASSWORD\r")
        self.read(6, 5)
        self.send(b"v8000\r")
        with open(self.path("application.dat"), "rb") as f:
            data = f.read()
        packets = [data[i:i + 100].ljust(100, b"\0") for i in range(0, len(data), 100)]
        index = 0
        self.token(5)  # VerACK
        while index < len(packets):
            if index == self.hangup:
                sys.exit(0)
            body = packets[index]
            self.send(body + self.sum16(body) + bytes([index % 256]))
            self.token(5)  # AGXTRAN#index
            index += 1
        self.send(OVER)

    def receive_lookup(self):
        lines = []
        while True:
            line = self.token(5)
            if line == OVER:
                with open(self.path("lookup.txt"), "wb") as f:
                    f.write(b"".join(l + b"\r\n" for l in lines))
                self.send(ACK)
                return
            text = line[:-3]
            expected = bytes(0x0E if b == 0x0D else b for b in self.sum16(text))
            if line[-3:-1] != expected:
                self.send(NAK)
                continue
            lines.append(text)
            self.send(ACK)

    def send_records(self):
        records = []
        if os.path.exists(self.path("records.txt")):
            with open(self.path("records.txt"), "rb") as f:
                records = f.read().splitlines()
        for text in records:
            self.token(5)  # ACK
            self.send(bytes([len(text)]) + text + self.sum16(text) + b"\r")
        self.token(5)  # ACK
        self.send(OVER)
        with open(self.path("clock.txt"), "wb") as f:
            f.write(self.read(19, 5))


def main(argv):
    args, version, nak, hangup = [], "VZ9K", -1, -1
    i = 0
    while i < len(argv):
        if argv[i] == "--version":
            version, i = argv[i + 1], i + 2
        elif argv[i] == "--nak":
            nak, i = int(argv[i + 1]), i + 2
        elif argv[i] == "--hangup":
            hangup, i = int(argv[i + 1]), i + 2
        else:
            args.append(argv[i])
            i += 1
    Terminal(args[0], args[1], version, nak, hangup).run()


if __name__ == "__main__":
    main(sys.argv[1:])
