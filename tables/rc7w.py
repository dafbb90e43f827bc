#!/usr/bin/env python3
"""Writes RC7W.TBL, the RC programs' table, in its plainest working form.

get_user_info copies it to the user folder as RC7USR.TBL, so both have one layout: 1-based byte
positions as VB's FileGet/FilePut use them, values little-endian (shared/survey/B-rc-core.md 0.3).
Blocks written here (the rest of the file is zero until a program that reads a block fills it):
  5818  Int32 user_mat_def = 0: no user material yet (frmMat2 writes 6 Int32 bars, 4 Singles)
  5862  Int32 hi_bar_def = 0: no high-strength stirrup yet (frmMat3 writes 6 Singles, a name ended by '\\')
Run: python3 tables/rc7w.py   (writes tables/RC7W.TBL beside this script)
"""
import os, struct

SIZE = 5862 + 4 + 6 * 4 + 50          # ends after the high-strength bar's name


def put(buf, pos, fmt, *values):
    """FilePut at a 1-based byte position."""
    struct.pack_into("<" + fmt, buf, pos - 1, *values)


def build():
    buf = bytearray(SIZE)
    put(buf, 5818, "i", 0)
    put(buf, 5862, "i", 0)
    return buf


if __name__ == "__main__":
    with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "RC7W.TBL"), "wb") as f:
        f.write(build())
