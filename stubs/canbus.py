#!/usr/bin/env python3
"""Stand-in for the elveTec CAN I/O block and its bus, used with stubs/PCANBasic.vb.

The program's PCAN stand-in connects to 127.0.0.1 at the port in ELVETEC_CANBUS_PORT (default
29536). One frame per line each way: ID#DATA in hex, 8 ID digits for a 29-bit frame and 3 for an
11-bit one, 0 to 8 data bytes. Every frame the program sends is printed as "rx ID#DATA".

    python3 canbus.py [SCRIPT ...]       # script files first, then stdin

Script lines (blank lines and lines starting with # are comments):
    ID#DATA                 send once (held until the program connects)
    every MS ID#DATA        send every MS milliseconds, replacing an earlier `every` for that ID
    stop ID                 stop the periodic frame with that ID
    wait MS                 pause the script
    echo / noecho           answer (default) or ignore J1939 configuration commands 0x52..0x5B
    sdo INDEX:SUB VALUE     object for the SDO server, e.g. sdo 1008:00 "34044_1_200\\0",
                            sdo 1017:00 0x03E8 (width from the digits), sdo 2000:01 5
    node N                  answer SDO only for node N (may repeat); without it, every node
"""
import os
import socket
import sys
import threading
import time

lock = threading.RLock()
conn = None          # the connected program, or None
held = []            # frames sent by the script before the program connected
periodic = {}        # frame ID -> [interval s, frame, next due]
echo = True
objects = {}         # (index, sub) -> bytes
nodes = set()        # SDO nodes served; empty = all
uploads = {}         # node -> [data, offset, toggle] of a segmented upload in progress


def parse_frame(text):
    """'18EF00D1#52...' -> (id, extended, data bytes); ValueError if malformed."""
    ident, sep, data = text.strip().partition('#')
    if not sep or len(ident) not in (3, 8) or len(data) % 2 or len(data) > 16:
        raise ValueError('bad frame: ' + text.strip())
    return int(ident, 16), len(ident) == 8, bytes.fromhex(data)


def fmt(ident, ext, data):
    return ('%08X' if ext else '%03X') % ident + '#' + data.hex().upper()


def send(ident, ext, data, hold=False):
    global conn
    line = fmt(ident, ext, data)
    with lock:
        if conn is None:
            if hold:
                held.append(line)
            return
        try:
            conn.sendall((line + '\n').encode('ascii'))
        except OSError:
            conn = None  # the reader thread notices too and closes the socket


def sdo_reply(node, cmd, index, sub, payload=b''):
    send(0x580 + node, False, bytes([cmd, index & 0xFF, index >> 8, sub]) + payload.ljust(4, b'\0'))


def sdo_abort(node, index, sub, code):
    sdo_reply(node, 0x80, index, sub, code.to_bytes(4, 'little'))


def serve_sdo(node, d):
    d = d.ljust(8, b'\0')
    cmd, index, sub = d[0], d[1] | d[2] << 8, d[3]
    ccs = cmd >> 5
    if ccs == 1:                                  # download initiate
        if not cmd & 0x02:                        # segmented download: not served
            return sdo_abort(node, index, sub, 0x05040001)
        size = 4 - (cmd >> 2 & 3) if cmd & 0x01 else 4
        objects[(index, sub)] = bytes(d[4:4 + size])
        return sdo_reply(node, 0x60, index, sub)
    if ccs == 2:                                  # upload initiate
        value = objects.get((index, sub))
        if value is None:
            return sdo_abort(node, index, sub, 0x06020000)
        if 1 <= len(value) <= 4:
            return sdo_reply(node, 0x43 | (4 - len(value)) << 2, index, sub, value)
        uploads[node] = [value, 0, 0]
        return sdo_reply(node, 0x41, index, sub, len(value).to_bytes(4, 'little'))
    if ccs == 3:                                  # upload segment
        state = uploads.get(node)
        if state is None or (cmd >> 4 & 1) != state[2]:
            uploads.pop(node, None)
            return sdo_abort(node, 0, 0, 0x05030000 if state else 0x05040001)
        value, offset, toggle = state
        chunk = value[offset:offset + 7]
        last = offset + 7 >= len(value)
        state[1:] = [offset + 7, toggle ^ 1]
        if last:
            del uploads[node]
        return send(0x580 + node, False, bytes([toggle << 4 | (7 - len(chunk)) << 1 | last]) + chunk.ljust(7, b'\0'))
    if ccs == 5:                                  # block upload: not supported
        return sdo_abort(node, index, sub, 0x05040001)
    if ccs != 4:                                  # anything but an abort from the program
        sdo_abort(node, index, sub, 0x05040001)


def received(line):
    """Plays the block for one frame from the program."""
    ident, ext, data = parse_frame(line)
    print('rx ' + fmt(ident, ext, data), flush=True)
    with lock:
        if ext and (ident >> 16) & 0xFF == 0xEF and data and 0x52 <= data[0] <= 0x5B and echo:
            # J1939 configuration command to the block: echo it from the block to the controller
            dest, src = (ident >> 8) & 0xFF, ident & 0xFF
            send((ident & 0x1FFF0000) | src << 8 | dest, True, data)
        elif not ext and 0x601 <= ident <= 0x67F and (not nodes or ident - 0x600 in nodes) and data:
            serve_sdo(ident - 0x600, data)


def parse_value(text):
    text = text.strip()
    if text.startswith('"'):
        # Backslash escapes such as \0 (a NUL byte) are read as in Python strings.
        return text[1:text.index('"', 1)].encode('latin-1').decode('unicode_escape').encode('latin-1')
    if text.lower().startswith('0x'):
        digits = text[2:]
        width = next(w for w in (1, 2, 4, 8) if w * 2 >= len(digits))
        return int(digits, 16).to_bytes(width, 'little')
    n = int(text)
    width = next(w for w in (1, 2, 4, 8) if -(1 << (8 * w - 1)) <= n < (1 << (8 * w)))
    return n.to_bytes(width, 'little', signed=n < 0)


def run_line(line):
    global echo
    line = line.strip()
    if not line or line.startswith('#'):
        return
    word, _, rest = line.partition(' ')
    word, rest = word.lower(), rest.strip()
    with lock:
        if word == 'every':
            ms, frame = rest.split(None, 1)
            ident, ext, data = parse_frame(frame)
            periodic[ident] = [int(ms) / 1000.0, (ident, ext, data), time.monotonic()]
        elif word == 'stop':
            periodic.pop(int(rest, 16), None)
        elif word in ('echo', 'noecho'):
            echo = word == 'echo'
        elif word == 'sdo':
            where, value = rest.split(None, 1)
            index, sub = where.split(':')
            objects[(int(index, 16), int(sub, 16))] = parse_value(value)
        elif word == 'node':
            nodes.add(int(rest, 0))
        elif word != 'wait':
            send(*parse_frame(line), hold=True)
    if word == 'wait':
        time.sleep(int(rest) / 1000.0)


def run_scripts(sources):
    for source in sources:
        for line in source:  # ends at EOF; the bus keeps serving afterwards
            try:
                run_line(line)
            except (ValueError, StopIteration) as e:
                print('canbus: %s: bad line %r (%s)' % (source.name, line.strip(), e), file=sys.stderr)


def run_periodic():
    while True:
        now, wake = time.monotonic(), 0.05
        with lock:
            for entry in periodic.values():
                interval, frame, due = entry
                if due <= now:
                    send(*frame)
                    entry[2] = due + interval if now - due < interval else now + interval
                wake = min(wake, entry[2] - now)
        time.sleep(max(wake, 0.001))


def main():
    global conn
    port = int(os.environ.get('ELVETEC_CANBUS_PORT') or 29536)
    try:
        sources = [open(p) for p in sys.argv[1:]] + [sys.stdin]
    except OSError as e:
        sys.exit('canbus: %s' % e)
    server = socket.socket(socket.AF_INET, socket.SOCK_STREAM)
    server.setsockopt(socket.SOL_SOCKET, socket.SO_REUSEADDR, 1)
    server.bind(('127.0.0.1', port))
    server.listen(1)
    print('canbus: listening on 127.0.0.1:%d' % port, file=sys.stderr, flush=True)
    threading.Thread(target=run_scripts, args=(sources,), daemon=True).start()
    threading.Thread(target=run_periodic, daemon=True).start()
    while True:
        client, _ = server.accept()
        client.setsockopt(socket.IPPROTO_TCP, socket.TCP_NODELAY, 1)
        print('canbus: program connected', file=sys.stderr, flush=True)
        try:
            with lock:
                conn = client
                uploads.clear()
                client.sendall(''.join(line + '\n' for line in held).encode('ascii'))
                held.clear()
            for raw in client.makefile('rb'):
                if not raw.strip():
                    continue
                try:
                    received(raw.decode('ascii', 'replace'))
                except ValueError as e:
                    print('canbus: %s' % e, file=sys.stderr, flush=True)
        except OSError:
            pass
        with lock:
            conn = None
        client.close()
        print('canbus: program disconnected', file=sys.stderr, flush=True)


if __name__ == '__main__':
    try:
        main()
    except KeyboardInterrupt:
        pass
