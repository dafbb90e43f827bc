#!/usr/bin/env python3
"""Writes RC7W.TBL, the RC programs' table, in its plainest working form.

get_user_info copies it to the user folder as RC7USR.TBL, so both have one layout: 1-based byte
positions as VB's FileGet/FilePut use them, values little-endian (shared/survey/B-rc-core.md 0.3).
Blocks written here (the rest of the file is zero until a program that reads a block fills it):
  5818  Int32 user_mat_def = 0: no user material yet (frmMat2 writes 6 Int32 bars, 4 Singles)
  5862  Int32 hi_bar_def = 0: no high-strength stirrup yet (frmMat3 writes 6 Singles, a name ended by '\\')
Run: python3 tables/rc7w.py   (writes tables/RC7W.TBL beside this script)
"""
import cmath, os, struct

SIZE = 5862 + 4 + 6 * 4 + 50          # ends after the high-strength bar's name


def put(buf, pos, fmt, *values):
    """FilePut at a 1-based byte position."""
    struct.pack_into("<" + fmt, buf, pos - 1, *values)


def pile_q(buf):
    """043 杭の地震時応力 (pile_q_120, Pile_q.vb:83-102; pile_q_tan :375): bytes 3381-4628.

    Six blocks of 104 Int16 at 3381 + 624*head + 208*tip (head 0 fixed, 1 pinned; tip 0 fixed,
    1 pinned, 2 free), each 4 columns of 26 rows, row n for βL = 0.5 + 0.1n, values x 1000:
    0 head displacement / (Q/4EIβ³); 1 head moment / (Q/2β) (0 for a pinned head); 2 the largest
    moment in the ground / (Q/2β), for a fixed head the largest of the sign opposite to the head
    moment (0 where there is none); 3 β times the depth of that moment.
    Source: the closed-form solution of a finite beam on an elastic (Winkler) foundation. With
    ξ = βx and y = Q/(EIβ³)·u(ξ), u'''' + 4u = 0, so u = Σ c·e^(±ξ)(cos ξ, sin ξ); the load gives
    u'''(0) = 1, the head u'(0) = 0 (fixed) or u''(0) = 0 (pinned), the tip at ξ = βL u = u' = 0
    (fixed), u = u'' = 0 (pinned) or u'' = u''' = 0 (free); the four c solve these equations.
    Then y0 = 4u(0)·Q/(4EIβ³) and M = 2|u''|·Q/(2β). The values tend to the long-pile ones of
    Pile_q.vb:331-340 (fixed head 1, 1, e^(-π/2), π/2; pinned 2, 0, 0.6448, π/4), within 3 % at
    βL = 3; head fixed, tip pinned, βL = 1.3 gives 1.045, the value Pile_q.vb:102 puts there.
    """
    def d(k, x):                      # k-th derivatives of the four solutions at ξ = x
        out = []
        for z in (1 + 1j, -1 + 1j):
            v = z ** k * cmath.exp(z * x)
            out += [v.real, v.imag]
        return out

    def solve(a, b):                  # Gauss-Jordan with partial pivoting
        m = [r + [v] for r, v in zip(a, b)]
        for i in range(4):
            p = max(range(i, 4), key=lambda r: abs(m[r][i]))
            m[i], m[p] = m[p], m[i]
            for r in range(4):
                if r != i:
                    f = m[r][i] / m[i][i]
                    m[r] = [x - f * y for x, y in zip(m[r], m[i])]
        return [m[i][4] / m[i][i] for i in range(4)]

    for head in (0, 1):
        for tip, bc in enumerate(((0, 1), (0, 2), (2, 3))):
            for n in range(26):
                bl = 0.5 + 0.1 * n
                c = solve([d(3, 0), d(1 + head, 0)] + [d(k, bl) for k in bc], [1, 0, 0, 0])
                u = lambda k, x: sum(p * q for p, q in zip(c, d(k, x)))
                m0 = u(2, 0)
                xs = [bl * i / 1000 for i in range(1001)]
                spots = [bl]                  # the tip, and where the shear u''' is zero
                for a, b in zip(xs, xs[1:]):
                    if u(3, a) * u(3, b) < 0:
                        for _ in range(50):
                            h = (a + b) / 2
                            a, b = (a, h) if u(3, a) * u(3, h) <= 0 else (h, b)
                        spots.append((a + b) / 2)
                mm, lm = 0.0, 0.0
                for x in spots:
                    m = u(2, x)
                    if abs(m) > max(mm, 1e-9) and (head == 1 or m * m0 < 0):
                        mm, lm = abs(m), x
                vals = (4 * u(0, 0), 2 * abs(m0) * (head == 0), 2 * mm, lm)
                for f, v in enumerate(vals):
                    put(buf, 3381 + 624 * head + 208 * tip + 2 * (26 * f + n), "h", round(1000 * v))


def build():
    buf = bytearray(SIZE)
    put(buf, 5818, "i", 0)
    put(buf, 5862, "i", 0)
    pile_q(buf)
    return buf


if __name__ == "__main__":
    with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "RC7W.TBL"), "wb") as f:
        f.write(build())
