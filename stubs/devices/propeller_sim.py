#!/usr/bin/env python3
"""Stand-in for a Parallax Propeller I/O board on a USB serial port (Regul5 card type 6).

A simulated board on a pseudo-terminal, linked as a serial port name (default /dev/ttyUSB0, a name
Mono lists among the serial ports; stubs/native/propellent.c reports the chip there when the
setting PROPELLENT_PORT names it). It speaks Regul5's Propeller protocol: it takes analog outputs
as A<ch><nnn>E (0..999, ended by CR) and keeps them; its outputs are wired back to its inputs, and
every 100 ms it sends, for analog inputs 1 to 4, A<ch><value> lines (0..1000, tenths of a percent,
value = output * 1000 / 999).
Usage: propeller_sim.py [--link /dev/ttyUSB0]
It prints the PROPELLENT_PORT setting to give Regul5.
"""
import argparse, os, pty, select, signal, sys, time, tty

ap = argparse.ArgumentParser()
ap.add_argument("--link", default="/dev/ttyUSB0")
args = ap.parse_args()

master, slave = pty.openpty()
tty.setraw(slave)
if os.path.lexists(args.link):
    os.unlink(args.link)
os.symlink(os.ttyname(slave), args.link)


def stop(*_):
    if os.path.islink(args.link):
        os.unlink(args.link)
    sys.exit(0)


signal.signal(signal.SIGTERM, stop)
signal.signal(signal.SIGINT, stop)
print("PROPELLENT_PORT=%s" % args.link, flush=True)

out = {1: 0, 2: 0, 3: 0, 4: 0}
buf = b""
next_report = time.time()
while True:
    r, _, _ = select.select([master], [], [], 0.02)
    if r:
        try:
            buf += os.read(master, 4096)
        except OSError:
            buf = b""
        while b"\r" in buf or b"\n" in buf:
            cut = min(i for i in (buf.find(b"\r"), buf.find(b"\n")) if i >= 0)
            line, buf = buf[:cut].decode("ascii", "replace").strip(), buf[cut + 1:]
            if len(line) >= 3 and line[0] == "A" and line.endswith("E"):
                try:
                    out[int(line[1])] = max(0, min(999, int(line[2:-1])))
                except ValueError:
                    pass
    if time.time() >= next_report:
        for ch in sorted(out):
            os.write(master, ("A%d%d\n" % (ch, round(out[ch] * 1000 / 999))).encode("ascii"))
        next_report = time.time() + 0.1
