#!/usr/bin/env python3
"""Stand-in for the SCD122U IC-card reader, a device that is not here.

Usage: reader.py PORT CARDDATA
Makes a pseudo-terminal, links its slave at the path PORT (e.g. COM1 in the program's working
directory), prints each byte it receives as a decimal number on a line of its own, and answers
each IC reset command 04 01 54 17 with 41 bytes: CARDDATA cut or padded with zero bytes.
"""
import os
import sys

RESET = bytes([0x04, 0x01, 0x54, 0x17])

port, card = sys.argv[1], sys.argv[2].encode("latin-1")
answer = card[:41].ljust(41, b"\0")
master, slave = os.openpty()
if os.path.lexists(port):
    os.remove(port)
os.symlink(os.ttyname(slave), port)
received = b""
while True:
    data = os.read(master, 256)
    for byte in data:
        print(byte, flush=True)
    received += data
    if received.endswith(RESET):
        os.write(master, answer)
        received = b""
