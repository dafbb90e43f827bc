#!/usr/bin/env python3
"""Writes RCP4.TBL, the SRC programs' table (035 SRC6Mod.vb), in its plainest working form.

get_user_info only checks that RCP4.TBL exists and copies it to the user folder as RCP4USR.TBL,
which it reads at two 1-based byte positions (values little-endian, as VB's FileGet reads them):
  5818  Int32 user_mat_def = 0: no user material yet (put_user_mat writes 1, 6 Int32 bars, 4 Singles)
  5862  Int32 hi_bar_def = 0: no high-strength stirrup yet (put_hi_bar writes 1, 6 Singles, a name ended by '\\')
No SRC program reads the rest of the file; it stays zero.
Run: python3 tables/rcp4.py   (writes tables/RCP4.TBL beside this script)
"""
import os, struct

SIZE = 5862 + 4 + 6 * 4 + 50          # ends after the high-strength bar's name

buf = bytearray(SIZE)
struct.pack_into("<i", buf, 5818 - 1, 0)
struct.pack_into("<i", buf, 5862 - 1, 0)
with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "RCP4.TBL"), "wb") as f:
    f.write(buf)
