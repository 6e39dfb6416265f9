#!/usr/bin/env python3
"""Stand-in for an Arduino I/O board on a USB serial port (Regul5 card types 4 and 5).

A simulated board on a pseudo-terminal, linked as a serial port name (default /dev/ttyACM0, a name
Mono lists among the serial ports). It answers the line protocol that Regul5 speaks:
  s -> "Ping"; E -> "Echo"; setup lines U<ch><0|1> (analog input used), S<ch><slope>,
  O<ch><offset>, F<ch><filter s>, b<mask> (binary inputs used), B<mask>, A<n> (samples to average),
  D<n>, K<0|1>, then C -> "ConfigReceived" and "Ready";
  T<us> starts reporting (one reading per <us> microseconds, reported every n readings), T0 stops;
  a<ch><nnn>E sets PWM output ch (0..255), R<ch><nnn>E a servo angle, P<ch><0|1> binary output ch.
Its outputs are wired back to its inputs: PWM output k drives analog input k (10 bits,
raw = pwm * 1023 / 255) and binary output k drives binary input k. Each report sends, for the used
inputs, A<ch><value*10> with value = slope * raw / 10.24 + offset, B<ch><0|1>, and W<loop us>.
Usage: arduino_sim.py [--link /dev/ttyACM0] [--description "Arduino Uno"] [--trace]
It prints the SERIALPORT_DESCRIPTIONS setting to give Regul5 (read by stubs/Management), and with
--trace then each line it receives.
"""
import argparse, os, pty, select, signal, sys, time, tty

ap = argparse.ArgumentParser()
ap.add_argument("--link", default="/dev/ttyACM0")
ap.add_argument("--description", default="Arduino Uno")
ap.add_argument("--trace", action="store_true")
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
print("SERIALPORT_DESCRIPTIONS=%s=%s" % (args.link, args.description), flush=True)

used = {1: False, 2: False, 3: False, 4: False}
slope = {c: 1.0 for c in used}
offset = {c: 0.0 for c in used}
bin_in_used = 0
navg = 1
pwm = {1: 0, 2: 0}
servo = {1: 90, 2: 90}
bin_out = {1: 0, 2: 0}
interval_us = 0
next_report = 0.0


def send(text):
    os.write(master, (text + "\n").encode("cp1252"))


def handle(line):
    global bin_in_used, navg, interval_us, next_report
    if not line:
        return
    if args.trace:
        print(line, flush=True)
    c, rest = line[0], line[1:]
    try:
        if line == "s":
            send("Ping")
        elif line == "E":
            send("Echo")
        elif c == "U":
            used[int(rest[0])] = rest[1:] == "1"
        elif c == "S":
            slope[int(rest[0])] = float(rest[1:])
        elif c == "O":
            offset[int(rest[0])] = float(rest[1:])
        elif c == "b":
            bin_in_used = int(rest)
        elif c == "A":
            navg = max(1, int(rest))
        elif c == "C":
            send("ConfigReceived")
            send("Ready")
        elif c == "T":
            interval_us = int(rest)
            next_report = time.time()
        elif c == "a":
            pwm[int(rest[0])] = max(0, min(255, int(rest[1:].rstrip("E"))))
        elif c == "R":
            servo[int(rest[0])] = int(rest[1:].rstrip("E"))
        elif c == "P" and len(line) == 3:
            bin_out[int(rest[0])] = int(rest[1])
        # F (filter), D (decimals), K (comma), B (binary outputs used), M: kept by nothing here
    except (ValueError, KeyError, IndexError):
        pass


def report():
    t0 = time.time()
    for ch in sorted(used):
        if used[ch]:
            raw = pwm.get(ch, 0) * 1023 / 255
            value = slope[ch] * raw / 10.24 + offset[ch]
            send("A%d%d" % (ch, round(value * 10)))
    for ch in (1, 2, 3, 4):
        if bin_in_used & (1 << (ch - 1)):
            send("B%d%d" % (ch, bin_out.get(ch, 0)))
    send("W%d" % int((time.time() - t0) * 1e6))


buf = b""
while True:
    r, _, _ = select.select([master], [], [], 0.05)
    if r:
        try:
            buf += os.read(master, 4096)
        except OSError:
            buf = b""
        while b"\n" in buf:
            raw_line, buf = buf.split(b"\n", 1)
            handle(raw_line.decode("cp1252").strip())
    if interval_us > 0 and time.time() >= next_report:
        report()
        next_report = time.time() + max(0.02, interval_us * navg / 1e6)
