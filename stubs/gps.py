#!/usr/bin/env python3
"""Stand-in for the GPS receiver on its serial port (4800 baud, NMEA 0183).

Creates a pseudo-terminal, links it at PORT and writes one $GPGGA sentence a second: the UTC time
of this machine's clock and a position that starts at --lat/--lon (degrees, negative for S and W)
and moves --north minutes of latitude with every sentence. Unread sentences are dropped before the
next one is written, as a receiver's output is lost while no program reads the port.
"""
import argparse, datetime, os, signal, sys, termios, time, tty


def coordinate(value, degree_digits, positive, negative):
    """ddmm.mmm (or dddmm.mmm) and the hemisphere letter."""
    minutes = round(abs(value) * 60, 3)
    return '%0*d%06.3f' % (degree_digits, minutes // 60, minutes % 60), positive if value >= 0 else negative


def sentence(now, lat, lon):
    la, ns = coordinate(lat, 2, 'N', 'S')
    lo, ew = coordinate(lon, 3, 'E', 'W')
    body = 'GPGGA,%s,%s,%s,%s,%s,1,08,0.9,545.4,M,46.9,M,,' % (now.strftime('%H%M%S'), la, ns, lo, ew)
    check = 0
    for c in body.encode('ascii'):
        check ^= c
    return '$%s*%02X\r\n' % (body, check)


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--port', required=True)
    p.add_argument('--lat', type=float, default=48.1173)
    p.add_argument('--lon', type=float, default=11.516667)
    p.add_argument('--north', type=float, default=0.001, help='minutes of latitude per sentence')
    a = p.parse_args()

    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    master, slave = os.openpty()
    tty.setraw(slave)
    attrs = termios.tcgetattr(slave)
    attrs[4] = attrs[5] = termios.B4800
    termios.tcsetattr(slave, termios.TCSANOW, attrs)
    if os.path.lexists(a.port):
        os.unlink(a.port)
    os.symlink(os.ttyname(slave), a.port)
    print('gps on', a.port, flush=True)
    lat = a.lat
    try:
        while True:
            termios.tcflush(slave, termios.TCIFLUSH)
            os.write(master, sentence(datetime.datetime.utcnow(), lat, a.lon).encode('ascii'))
            lat += a.north / 60
            time.sleep(1)
    finally:
        os.unlink(a.port)


if __name__ == '__main__':
    main()
