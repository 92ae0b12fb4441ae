#!/usr/bin/env bash
# Builds the program and starts it from its build output folder, at its activation check, with
# the stand-ins of stubs/: the sweep board on /dev/ttyUSB0 (chosen as COM port), the GPS receiver
# on /dev/ttyUSB1, the mail server on localhost (login operator, password secret, mails saved in
# stubs/mail/), the printer queue. Arguments are the board's carriers (MHz:dBm or
# MHz:dBm:width-MHz).
set -eu
root=$(cd "$(dirname "$0")" && pwd)
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1600x1000x24" bash "$root/start.sh" "$@"; fi
dotnet build "$root/src/TorveTix.vbproj" -v q -nologo
make -s -C "$root/stubs"
bash "$root/stubs/printer.sh"
[ $# -gt 0 ] || set -- 433.92:-30 1200:-45:27
python3 "$root/stubs/board.py" --port /dev/ttyUSB0 --log "$root/stubs/board.log" "$@" &
standins=$!
python3 "$root/stubs/gps.py" --port /dev/ttyUSB1 &
standins="$standins $!"
/usr/bin/python3 "$root/stubs/mail.py" --folder "$root/stubs/mail" --login operator --password secret &
standins="$standins $!"
trap 'kill $standins 2>/dev/null' EXIT
python3 - <<'PY'
# Stores /dev/ttyUSB0 as the chosen COM port, where Mono keeps HKEY_CURRENT_USER.
import os, xml.etree.ElementTree as ET
d = os.path.expanduser('~/.mono/registry/CurrentUser/software/sma simple spectrum')
os.makedirs(d, exist_ok=True)
f = os.path.join(d, 'values.xml')
root = ET.parse(f).getroot() if os.path.exists(f) else ET.Element('values')
for v in root.findall("value[@name='Port']"):
    root.remove(v)
ET.SubElement(root, 'value', name='Port', type='string').text = '/dev/ttyUSB0'
ET.ElementTree(root).write(f)
PY
cd "$root/src/bin/Debug/net48"
MONO_IOMAP=all LD_PRELOAD="$root/stubs/libserialpty.so" mono TorveTix.exe
