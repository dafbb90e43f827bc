#!/usr/bin/env python3
"""Writes SC7W.TBL, the steel programs' table (S6Mod in 035 SRC6Mod.vb), in its plainest working form.

S6Mod.get_user_info copies it to the user folder as SC7USR.TBL when the user has none; 023's editor
and the steel programs then read and write the copy. 1-based byte positions as VB's FileGet/FilePut
use them, values little-endian:
     1  4 x Int16 h_pat, w_pat, c_pat, l_pat = 0: no user shapes
    21  user H shapes, 5 Singles each (H, B, tw, tf, r; at most 20)          - empty
   501/901/1301  user channel / lipped channel / angle shapes, 10 Int16 each   - empty
  1701  10 deck plates of 10 Singles (051; a record with a value below 0.001 is unused) - empty
  4004  4 x Int32: 017 Hogo's factors, keisu_def 1.2, 1.1 (in hundredths), 170, 130
  4028  8 x Int32: 029 Setu's factors, keisu_def 1.3, 1.2, 1.2, 1.1, 1.3, 1.2, 1.3, 1.2 (hundredths)
The factor values are the defaults the two programs set in ext_def (017 Hogo.vb:81-84, 029 Setu.vb:206-213).
Run: python3 tables/sc7w.py   (writes tables/SC7W.TBL beside this script)
"""
import os, struct

HOGO = 4004
SETU = 4028
SIZE = SETU + 8 * 4 - 1               # ends after Setu's eighth factor


def put(buf, pos, fmt, *values):
    """FilePut at a 1-based byte position."""
    struct.pack_into("<" + fmt, buf, pos - 1, *values)


def build():
    buf = bytearray(SIZE)
    put(buf, 1, "4h", 0, 0, 0, 0)
    put(buf, HOGO, "4i", 120, 110, 170, 130)
    put(buf, SETU, "8i", 130, 120, 120, 110, 130, 120, 130, 120)
    return buf


if __name__ == "__main__":
    with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "SC7W.TBL"), "wb") as f:
        f.write(build())
