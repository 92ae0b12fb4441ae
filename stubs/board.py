#!/usr/bin/env python3
"""Stand-in for the sweep board on its serial port (56700 baud 8N1, no handshake).

Creates a pseudo-terminal, links it at PORT (default /dev/ttyUSB0, which the Setup COM Port list
shows) and answers the program's commands as the board does. Every command is 0x8F followed by
ASCII text:
  x<start 9><step 8><count 4>        sweep: count x 4 bytes, level in the first two (low, high)
  a<start 9><step 8><count 4><2>     the same sweep with a wait time
  f<10 digits>                       output frequency in Hz: no answer
  f<9 digits> then m, m, ...         zero span: each m answers 2 bytes of the level there
Start and step are in units of --unit Hz (10; 1 for the AD98xx models). Each level is computed
from the frequency asked for: a noise floor with a little noise plus the carriers given as
MHz:dBm or MHz:dBm:width-MHz. Every command received is appended to the --log file.
"""
import argparse, math, os, random, select, signal, sys, tty


def level_dbm(freq_hz, carriers, floor, rbw_hz):
    power = 10 ** ((floor + random.uniform(-0.8, 0.8)) / 10)
    for f0, dbm, width in carriers:
        half = max(width, rbw_hz) / 2
        off = abs(freq_hz - f0)
        if width > 0 and off <= width / 2:
            att = 0.0
        else:
            edge = off - (width / 2 if width > 0 else 0)
            att = 3.0 * (edge / max(half, 1.0)) ** 2
        power += 10 ** ((dbm - min(att, 200.0)) / 10)
    return 10 * math.log10(power)


def raw_bytes(dbm):
    raw = int(round((dbm + 87.139634) / 0.191187))
    raw = max(0, min(65535, raw))
    return bytes([raw & 255, raw >> 8])


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--port', default='/dev/ttyUSB0')
    p.add_argument('--log', default='board.log')
    p.add_argument('--floor', type=float, default=-80.0, help='noise floor in dBm')
    p.add_argument('--unit', type=float, default=10.0, help='Hz per unit of start and step')
    p.add_argument('carriers', nargs='*', help='MHz:dBm or MHz:dBm:width-MHz')
    a = p.parse_args()
    carriers = []
    for c in a.carriers:
        parts = [float(v) for v in c.split(':')]
        carriers.append((parts[0] * 1e6, parts[1], (parts[2] if len(parts) > 2 else 0) * 1e6))

    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    master, slave = os.openpty()
    tty.setraw(slave)
    if os.path.lexists(a.port):
        os.unlink(a.port)
    os.symlink(os.ttyname(slave), a.port)
    log = open(a.log, 'a', buffering=1)
    print('board on', a.port, flush=True)

    zero_span_hz = 0.0
    buf = b''

    def finish(cmd):
        nonlocal zero_span_hz
        text = cmd.decode('ascii', 'replace')
        log.write(text + '\n')
        if text[:1] in 'xa' and len(text) >= 22:
            start, step, count = int(text[1:10]) * a.unit, int(text[10:18]) * a.unit, int(text[18:22])
            out = b''.join(raw_bytes(level_dbm(start + k * step, carriers, a.floor, step)) + b'\0\0'
                           for k in range(count))
            os.write(master, out)
        elif text[:1] == 'f':
            digits = text[1:]
            zero_span_hz = int(digits) * (a.unit if len(digits) == 9 else 1) if digits.isdigit() else 0
        elif text == 'm':
            os.write(master, raw_bytes(level_dbm(zero_span_hz, carriers, a.floor, 100e3)))

    def complete(cmd):
        """True when the command needs no further bytes."""
        kind = cmd[:1]
        return (kind == b'm' or (kind == b'x' and len(cmd) >= 22) or (kind == b'a' and len(cmd) >= 24)
                or (kind == b'f' and len(cmd) >= 11))

    try:
        while True:
            ready, _, _ = select.select([master], [], [], 0.1)
            if not ready:
                if buf:                      # idle gap: the last command is over
                    finish(buf)
                    buf = b''
                continue
            for byte in os.read(master, 4096):
                if byte == 0x8F:
                    if buf:
                        finish(buf)
                    buf = b''
                    continue
                buf += bytes([byte])
                if complete(buf):
                    finish(buf)
                    buf = b''
    except KeyboardInterrupt:
        pass
    finally:
        if os.path.islink(a.port):
            os.unlink(a.port)


if __name__ == '__main__':
    main()
