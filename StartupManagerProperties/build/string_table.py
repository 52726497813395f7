#!/usr/bin/env python3
"""Build step: writes the string table that StringResolver reads, in its format, with a
placeholder ("#" and the id's last five digits) for every id that the sources pass to
ResolveString. The entry bytes are encoded with the inverse of ByteCipher.DecryptBytes.
Usage: string_table.py OUTPUT SOURCE..."""
import re, struct, sys

SALT = bytes([0x5A, 0x3C, 0x91])


def encode(data):
    key = SALT[1]
    previous = ((len(data) + 11) ^ (key + 7)) & 0xFF
    seed = (SALT[0] | SALT[2] << 8) + (previous << 3)
    state, out = 0, bytearray()
    for index, plain in enumerate(data):
        if index % 2 == 0:
            seed = (seed * 214013 + 2531011) & 0xFFFFFFFF
            state = seed >> 16
        pad, state = state & 0xFF, state >> 8
        previous = (plain ^ key ^ (previous + 3) ^ pad) & 0xFF
        out.append(previous)
    return bytes(out)


ids = set()
for source in sys.argv[2:]:
    ids.update(int(m) for m in re.findall(r"ResolveString\((\d+)\)", open(source, encoding="utf-8-sig").read()))

table = bytearray(struct.pack("<h", len(SALT) ^ -22732) + SALT)
for id in sorted(ids):
    offset = id ^ 497114208
    text = ("#%05d" % (id % 100000)).encode("ascii")
    entry = struct.pack("<i", (len(text) | -0x80000000) ^ offset ^ -1662648668) + encode(text)
    table.extend(b"\0" * max(0, offset + len(entry) - len(table)))
    table[offset:offset + len(entry)] = entry
open(sys.argv[1], "wb").write(table)
