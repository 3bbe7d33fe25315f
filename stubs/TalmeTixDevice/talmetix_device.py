#!/usr/bin/env python3
"""Stand-in for the TalmeTix bootloader device (the other end of the cable / USB link).

It echoes the hello (ENQ), takes the clock ('T' + yyyyMMddHHmmss, kept in <out>/clock.txt),
answers the upload command 'Y' with 'C', plays the YModem-CRC receiver (checks block numbers
and CRCs, answers ACK/NAK/'C'), answers the font recognition ('F') with ACK, and stores each
received file in <out> under the name and length from its header block.

  --serial /dev/ttyS71   RS232: socat makes a pty pair, one end linked at this name
  --hid FOLDER           USB: a stand-in hidraw entry in FOLDER (hidraw0/device/uevent with
                         HID_ID=0003:0000FFFF:00000012, hidraw0/uevent with DEVNAME=<pty>);
                         64-byte reports: a length byte and up to 63 data bytes (65 bytes with
                         the report ID from the host). The entry is removed on exit.
  --out DIR              where received files go
Runs until SIGTERM/SIGINT.
"""
import argparse, os, select, shutil, signal, subprocess, sys, tempfile, termios, threading, time, tty

ENQ, EOT, ACK, NAK, CAN, SOH, STX, C = 0x05, 0x04, 0x06, 0x15, 0x18, 0x01, 0x02, 0x43


def crc16(data):
    crc = 0
    for b in data:
        crc ^= b << 8
        for _ in range(8):
            crc = ((crc << 1) ^ 0x1021) & 0xFFFF if crc & 0x8000 else (crc << 1) & 0xFFFF
    return crc


class SerialLink:
    def __init__(self, fd):
        self.fd, self.buf = fd, b""

    def read(self, n, timeout):
        end = time.time() + timeout
        while len(self.buf) < n:
            left = end - time.time()
            if left <= 0 or not select.select([self.fd], [], [], left)[0]:
                return None
            try:
                self.buf += os.read(self.fd, 4096)
            except OSError:   # the other end is not open yet
                time.sleep(0.05)
        out, self.buf = self.buf[:n], self.buf[n:]
        return out

    def write(self, data):
        os.write(self.fd, bytes(data))


class HidLink(SerialLink):
    """Unpacks the host's 65-byte reports into a byte stream; packs replies in 64-byte reports."""
    def __init__(self, fd):
        super().__init__(fd)
        self.raw = SerialLink(fd)

    def read(self, n, timeout):
        end = time.time() + timeout
        while len(self.buf) < n:
            report = self.raw.read(65, max(0.0, end - time.time()))
            if report is None:
                return None
            self.buf += report[2:2 + min(report[1], 63)]
        out, self.buf = self.buf[:n], self.buf[n:]
        return out

    def write(self, data):
        data = bytes(data)
        for i in range(0, len(data), 63):
            part = data[i:i + 63]
            os.write(self.fd, bytes([len(part)]) + part + bytes(63 - len(part)))


def serve(link, out):
    name, length, expect, data, eots = None, 0, 0, b"", 0
    while True:
        b = link.read(1, 1.0)
        if b is None:
            continue
        b = b[0]
        if b == ENQ:
            link.write([ENQ])
        elif b == ord("T"):
            clock = link.read(14, 2.0)
            if clock:
                with open(os.path.join(out, "clock.txt"), "w") as f:
                    f.write(clock.decode("ascii"))
                link.write([ACK])
        elif b == ord("Y"):
            name, expect, data, eots = None, 0, b"", 0
            link.write([C])
        elif b == ord("F"):
            link.write([ACK])
        elif b in (SOH, STX):
            size = 128 if b == SOH else 1024
            rest = link.read(size + 4, 2.0)
            if rest is None:
                link.write([NAK])
                continue
            seq, cseq, payload = rest[0], rest[1], rest[2:2 + size]
            crc = (rest[size + 2] << 8) | rest[size + 3]
            if seq != 255 - cseq or crc != crc16(payload):
                link.write([NAK])
            elif name is None and seq == 0:          # header block, or the closing empty one
                if payload[0] == 0:
                    link.write([ACK])
                    continue
                fname, _, rest2 = payload.partition(b"\0")
                name = os.path.basename(fname.decode("ascii", "replace"))
                length = int(rest2.split(b"\0")[0].split(b" ")[0] or b"0")
                expect, data, eots = 1, b"", 0
                link.write([ACK])
                link.write([C])
            elif name is not None and seq == expect & 0xFF:
                data += payload
                expect += 1
                link.write([ACK])
            elif name is not None and seq == (expect - 1) & 0xFF:   # repeat of the last block
                link.write([ACK])
            else:
                link.write([NAK])
        elif b == EOT and name is not None:
            eots += 1
            if eots == 1:
                link.write([NAK])
            else:
                with open(os.path.join(out, name), "wb") as f:
                    f.write(data[:length])
                name = None
                link.write([ACK])
                link.write([C])


def main():
    p = argparse.ArgumentParser()
    p.add_argument("--serial")
    p.add_argument("--hid")
    p.add_argument("--out", required=True)
    a = p.parse_args()
    os.makedirs(a.out, exist_ok=True)
    tmp = tempfile.mkdtemp(prefix="talmetixdev")
    procs, entry = [], None

    def stop(*_):
        for pr in procs:
            pr.terminate()
            pr.wait()
        if entry:
            shutil.rmtree(entry, ignore_errors=True)
        shutil.rmtree(tmp, ignore_errors=True)
        os._exit(0)

    signal.signal(signal.SIGTERM, stop)
    signal.signal(signal.SIGINT, stop)

    if a.serial:
        side = os.path.join(tmp, "devside")
        procs.append(subprocess.Popen(["socat", "pty,raw,echo=0,link=" + a.serial, "pty,raw,echo=0,link=" + side]))
        while not (os.path.exists(side) and os.path.exists(a.serial)):
            time.sleep(0.05)
        fd = os.open(side, os.O_RDWR | os.O_NOCTTY)
        tty.setraw(fd)
        threading.Thread(target=serve, args=(SerialLink(fd), a.out), daemon=True).start()

    if a.hid:
        master, slave = os.openpty()
        tty.setraw(slave)
        attr = termios.tcgetattr(slave)
        attr[6][termios.VMIN], attr[6][termios.VTIME] = 0, 1   # host reads return every 0.1 s
        termios.tcsetattr(slave, termios.TCSANOW, attr)
        entry = os.path.join(a.hid, "hidraw0")
        os.makedirs(os.path.join(entry, "device"), exist_ok=True)
        with open(os.path.join(entry, "uevent"), "w") as f:
            f.write("DEVNAME=%s\n" % os.ttyname(slave))
        with open(os.path.join(entry, "device", "uevent"), "w") as f:
            f.write("HID_ID=0003:0000FFFF:00000012\n")
        threading.Thread(target=serve, args=(HidLink(master), a.out), daemon=True).start()

    print("ready", flush=True)
    while True:
        time.sleep(1)


if __name__ == "__main__":
    main()
