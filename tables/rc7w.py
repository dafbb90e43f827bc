#!/usr/bin/env python3
"""Writes RC7W.TBL, the RC programs' table, in its plainest working form.

get_user_info copies it to the user folder as RC7USR.TBL, so both have one layout: 1-based byte
positions as VB's FileGet/FilePut use them, values little-endian (shared/survey/B-rc-core.md 0.3).
Blocks written here (the rest of the file is zero until a program that reads a block fills it):
  5818  Int32 user_mat_def = 0: no user material yet (frmMat2 writes 6 Int32 bars, 4 Singles)
  5862  Int32 hi_bar_def = 0: no high-strength stirrup yet (frmMat3 writes 6 Singles, a name ended by '\\')
  1-3356, 5125, 5353-5756  040's and 009's slab tables, deflection rows and slab bar defaults (slab)
  5221  009's bar defaults (kai)
  5269  006's bar defaults (yoh)
  5149, 5941-7476  015's bar defaults and wall plate tables (wall)
  4629-4908, 5339-5352  012's L/d reductions (既定値 and 登録値) and its saved options (pile_f)
  4909-5124  004's registered PHC pile products (phc)
Run: python3 tables/rc7w.py   (writes tables/RC7W.TBL beside this script)
"""
import cmath, math, os, struct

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


def plate(edges, r, nx, wall_load=None):
    """A uniformly loaded rectangular plate, Poisson's ratio 0 (q = D = 1, lx = 1, ly = r), by
    bicubic Hermite (Bogner-Fox-Schmit) elements on an nx x r·nx grid. edges: x = 0, x = lx
    (the long edges), y = 0, y = ly (the short edges), each 'C' fixed, 'S' pinned, 'F' free.
    Returns, each per q·lx² or q·lx: the largest |Mx| on fixed long edges, the largest Mx, the
    largest |My| on fixed short edges, the largest My, the edge reaction at the middle of the
    long and of the short edges (the larger of each pair), and the largest deflection / (q·lx⁴/D).
    wall_load 'u' (q) or 't' (q·x/lx, 0 at x = 0): the values a wall needs instead (wall())."""
    ny = round(r * nx)
    hx, hy = 1.0 / nx, r / ny

    def mats(h):                        # Hermite cubics on [0, h]: ∫NN, ∫N'N', ∫N''N'', ∫N
        m0 = [[156, 22*h, 54, -13*h], [22*h, 4*h*h, 13*h, -3*h*h], [54, 13*h, 156, -22*h], [-13*h, -3*h*h, -22*h, 4*h*h]]
        m1 = [[36, 3*h, -36, 3*h], [3*h, 4*h*h, -3*h, -h*h], [-36, -3*h, 36, -3*h], [3*h, -h*h, -3*h, 4*h*h]]
        m2 = [[12, 6*h, -12, 6*h], [6*h, 4*h*h, -6*h, 2*h*h], [-12, -6*h, 12, -6*h], [6*h, 2*h*h, -6*h, 4*h*h]]
        return ([[v * h / 420 for v in row] for row in m0], [[v / (30 * h) for v in row] for row in m1],
                [[v / h ** 3 for v in row] for row in m2], [h / 2, h * h / 12, h / 2, -h * h / 12])
    A0, A1, A2, ax = mats(hx)
    B0, B1, B2, by = mats(hy)
    X, Y = nx + 1, ny + 1
    # element function (x function, y function, corner a, b, dof kind w, wx, wy, wxy)
    loc = [(2*a + p, 2*b + q, a, b, p + 2*q) for b in (0, 1) for a in (0, 1) for q in (0, 1) for p in (0, 1)]
    # energy ½∫(wxx² + wyy² + 2wxy²) - ∫w (ν = 0)
    Ke = [[A2[u][s] * B0[v][t] + A0[u][s] * B2[v][t] + 2 * A1[u][s] * B1[v][t] for s, t, _, _, _ in loc] for u, v, _, _, _ in loc]
    fe = [ax[u] * by[v] for u, v, _, _, _ in loc]
    mx1 = [0.15 * hx * hx, hx ** 3 / 30, 0.35 * hx * hx, -hx ** 3 / 20]          # ∫N·(x - x_i)
    fel = lambda i: [(i * hx * ax[u] + mx1[u]) * by[v] for u, v, _, _, _ in loc] if wall_load == 't' else fe
    fixed = set()
    for e, nodes, along in ((edges[0], [(0, j) for j in range(Y)], 2), (edges[1], [(nx, j) for j in range(Y)], 2),
                            (edges[2], [(i, 0) for i in range(X)], 1), (edges[3], [(i, ny) for i in range(X)], 1)):
        for i, j in nodes:
            n = 4 * (j * X + i)
            if e == 'C':
                fixed.update(range(n, n + 4))
            elif e == 'S':
                fixed.update((n, n + along))
    idx, free = {}, []
    for d in range(4 * X * Y):
        if d not in fixed:
            idx[d] = len(free)
            free.append(d)
    N, bw = len(free), 4 * X + 8
    K = [[0.0] * (bw + 1) for _ in range(N)]          # upper band, K[a][b - a]
    F = [0.0] * (4 * X * Y)
    dofs = lambda i, j: [4 * ((j + b) * X + i + a) + t for _, _, a, b, t in loc]
    for j in range(ny):
        for i in range(nx):
            ds = dofs(i, j)
            for k, d in enumerate(ds):
                F[d] += fel(i)[k]
            g = [(idx[d], k) for k, d in enumerate(ds) if d in idx]
            for a, ka in g:
                for b, kb in g:
                    if b >= a:
                        K[a][b - a] += Ke[ka][kb]
    for a in range(N):                                 # banded Cholesky K = UᵀU, U in K
        ra, m = K[a], min(bw, N - 1 - a)
        ra[0] = ra[0] ** 0.5
        for t in range(1, m + 1):
            ra[t] /= ra[0]
        for t in range(1, m + 1):
            if ra[t]:
                rb, v = K[a + t], ra[t]
                for s in range(t, m + 1):
                    rb[s - t] -= v * ra[s]
    z = [F[d] for d in free]
    for a in range(N):
        z[a] /= K[a][0]
        for t in range(1, min(bw, N - 1 - a) + 1):
            z[a + t] -= K[a][t] * z[a]
    for a in range(N - 1, -1, -1):
        z[a] = (z[a] - sum(K[a][t] * z[a + t] for t in range(1, min(bw, N - 1 - a) + 1))) / K[a][0]
    w = [0.0] * (4 * X * Y)
    for d, k in idx.items():
        w[d] = z[k]
    react = [0.0] * (4 * X * Y)                        # load less the elastic forces: the support's
    mom = {}
    d2 = lambda h, s: [(-6 + 12*s) / h / h, (-4 + 6*s) / h, (6 - 12*s) / h / h, (-2 + 6*s) / h]
    v0 = lambda h, s: [1 - 3*s*s + 2*s**3, h * (s - 2*s*s + s**3), 3*s*s - 2*s**3, h * (s**3 - s*s)]
    for j in range(ny):
        for i in range(nx):
            ds = dofs(i, j)
            we = [w[d] for d in ds]
            for k, d in enumerate(ds):
                react[d] += fel(i)[k] - sum(Ke[k][l] * we[l] for l in range(16))
            for a in (0, 1):
                for b in (0, 1):
                    Dx, Vx, Dy, Vy = d2(hx, a), v0(hx, a), d2(hy, b), v0(hy, b)
                    m = mom.setdefault((i + a, j + b), [0.0, 0.0, 0])
                    m[0] -= sum(Dx[u] * Vy[v] * we[k] for k, (u, v, _, _, _) in enumerate(loc))
                    m[1] -= sum(Vx[u] * Dy[v] * we[k] for k, (u, v, _, _, _) in enumerate(loc))
                    m[2] += 1
    MX = {n: m[0] / m[2] for n, m in mom.items()}      # a node's moments: the mean of its elements'
    MY = {n: m[1] / m[2] for n, m in mom.items()}
    if wall_load:
        mid = lambda i: (react[4 * (ny // 2 * X + i)] + react[4 * ((ny + 1) // 2 * X + i)]) / 2 / hy
        return [max([0.0] + [abs(MX[0, j]) for j in range(Y) if edges[0] == 'C']), max([0.0] + list(MX.values())),
                max([0.0] + [abs(MX[nx, j]) for j in range(Y) if edges[1] == 'C']),
                max([0.0] + [abs(MY[i, j]) for j, e in ((0, edges[2]), (ny, edges[3])) if e == 'C' for i in range(X)]),
                max([0.0] + list(MY.values())), mid(0) if edges[0] != 'F' else 0.0, mid(nx),
                max([0.0] + [react[4 * (j * X + nx // 2)] / hx for j, e in ((0, edges[2]), (ny, edges[3])) if e != 'F'])]
    return [max([0.0] + [abs(MX[i, j]) for i, e in ((0, edges[0]), (nx, edges[1])) if e == 'C' for j in range(Y)]),
            max([0.0] + list(MX.values())),
            max([0.0] + [abs(MY[i, j]) for j, e in ((0, edges[2]), (ny, edges[3])) if e == 'C' for i in range(X)]),
            max([0.0] + list(MY.values())),
            max([0.0] + [(react[4 * (ny // 2 * X + i)] + react[4 * ((ny + 1) // 2 * X + i)]) / 2 / hy
                         for i, e in ((0, edges[0]), (nx, edges[1])) if e != 'F']),
            max([0.0] + [react[4 * (j * X + nx // 2)] / hx for j, e in ((0, edges[2]), (ny, edges[3])) if e != 'F']),
            max(w[0::4])]


def slab(buf):
    """040 スラブの設計 and 009 階段の設計 (plat_100, Slab.vb:601 and Kai.vb:634; slab_dlt, Slab.vb:795).

    The plate tables of the reference named at Slab.vb:187-188, computed by plate theory with
    Poisson's ratio 0 (that reference's own values agree: four edges fixed, ly/lx 1.5, give the
    edge shears 0.515 and 0.465 w·lx that slab_str holds at Slab.vb:438-447 as 0x1417 and 0x1223;
    its whole two rows are met within 2.5 %).
    Each value is (4·v(20) - v(10))/3 of two grids of plate() with lx in 10 and 20 elements.
    Table tp at byte 1 + 2·Σ counts before it (66 Int16, 186 for tp 2, 8, 13, 14; 77 for 6, 7),
    rows of 11 (ly/lx 1.0-2.0) or 31 (1.0-4.0) columns: Mx at the fixed long edges, Mx in the
    span, My at the fixed short edges, My in the span (x 10⁵, or 10⁴ where plat_100 has hu = 1),
    then the edge reactions at the middle of the long and of the short edges (x 10⁴, or 10³ where
    hu = 1, 10⁴ for tp 10-12). Deflection rows at 5353-5755: 12·wmax (so δ = value·w·lx⁴/(E·t³),
    t³/12 for D), x 10⁴, ly/lx 1.0 by 0.1. The bar defaults at 5125 (12 Int16, per place a kei
    index, smallest and largest pitch index): D10D13 from @100 to @200 across the short span and
    to @300 along the long one, the largest spacings of slab bars in AIJ's RC standard.
    """
    tables = {1: ('CCCC', 11, 0), 2: ('CFCC', 31, 1), 3: ('CCCF', 11, 1), 4: ('CSCC', 11, 0), 5: ('CCCS', 11, 0),
              10: ('CSCS', 11, 1), 11: ('SSCC', 11, 1), 12: ('CCSS', 11, 1), 13: ('CFCF', 31, 1), 14: ('SSSS', 31, 0),
              15: ('CSSS', 11, 0), 16: ('SSCS', 11, 0)}
    dlt = {'CCCC': (5353, 21), 'CFCC': (5395, 31), 'CCCF': (5457, 11), 'CSCC': (5479, 11), 'CCCS': (5501, 11),
           'CFCF': (5523, 31), 'CSCS': (5585, 11), 'SSCC': (5607, 11), 'CCSS': (5629, 11), 'SSSS': (5651, 31),
           'CSSS': (5713, 11), 'SSCS': (5735, 11)}
    count = [0] + [66] * 18
    for t in (2, 8, 13, 14):
        count[t] = 186
    count[6] = count[7] = 77
    done = {}
    for edges, (pos, n) in dlt.items():
        for c in range(max(n, 11)):
            a, b = plate(edges, 1 + 0.1 * c, 10), plate(edges, 1 + 0.1 * c, 20)
            done[edges, c] = [(4 * y - x) / 3 for x, y in zip(a, b)]
            if c < n:
                put(buf, pos + 2 * c, "h", round(12e4 * done[edges, c][6]))
    for tp, (edges, cols, hu) in tables.items():
        start = 1 + 2 * sum(count[:tp])
        scale = [10 ** (5 - hu)] * 4 + [10 ** (4 - hu + (tp in (10, 11, 12)))] * 2
        for row in range(6):
            for c in range(cols):
                put(buf, start + 2 * (cols * row + c), "h", round(scale[row] * done[edges, c][row]))
    for place, (kei, low, high) in enumerate(((1, 2, 6), (1, 2, 6), (1, 2, 10), (1, 2, 10))):
        put(buf, 5125 + 6 * place, "hhh", kei, low, high)


def pile_f(buf):
    """012 杭の許容支持力 (get_val frmPile_f.3.vb:201-229, pile_f_150 Pile_f.vb:321-346, Load and
    Closed frmPile_f.4.vb:340-360, :445-463).

    4629 (既定値) and 4769 (登録値, registered in frmPile_f2; it starts as the same values): 70 Int16,
    row 9 - kk for L/d = kk = 9, 8, 7, 6, 5, column (d/10 - 70)\10 for d = 700 ... 2000 mm, the
    reduction of Ra2 in kN (the code takes 0.1 x value, x 10 for SI). The code names no source;
    the values follow the rule Pile_f.vb:343-345 applies above 2000 mm, 100 x pi d^2/4 x (10 - L/d)
    kN with d in m, so that both diameter ranges agree.
    5339: opt(3..5) = 0 (tip bearing and L/d by the defaults, option 5 行なう) as 3 Int16, then
    dat0(0..1) as 2 Single, the tip bearing per area of 右の値 x Ap for piles A and B: 2500 and
    2125 kN/m2, the 250 tf/m2 of the code's own rule above 1500 mm (Pile_f.vb:317) and 0.85 of it,
    the ratio of its B column to its A column.
    """
    for block in (4629, 4769):
        for row, kk in enumerate((9, 8, 7, 6, 5)):
            for col in range(14):
                d = 0.7 + 0.1 * col
                put(buf, block + 2 * (14 * row + col), "h", round(100 * math.pi * d * d / 4 * (10 - kk)))
    put(buf, 5339, "hhhff", 0, 0, 0, 2500.0, 2125.0)


def kai(buf):
    """009 階段の設計's bar defaults at 5221 (frmKai.3.vb:384, written back by frmKai1): 24 Int16,
    per place (段床X上, 段床X下, 段床Y上, 段床Y下, 踊場X上, 踊場X下, 踊場Y上, 踊場Y下) a kei index,
    the smallest and the largest pitch index: D10D13 from @100 to @200, as 040's short span."""
    for place in range(8):
        put(buf, 5221 + 6 * place, "hhh", 1, 2, 6)


def yoh(buf):
    """006 擁壁の設計's bar defaults at 5269 (&H1495, frmYoh.4.vb:479, written back by frmYoh1):
    12 Int16, per place (壁体基部, 壁体中間, 底版前部, 底版後部) a kei index, the smallest and the
    largest pitch index: D16 from @100 to @200."""
    for place in range(4):
        put(buf, 5269 + 6 * place, "hhh", 4, 2, 6)


def phc(buf):
    """004 PHC杭の設計's registered products at 4909 (read by frmPhc's Load, written by frmPhc1):
    12 x (外径 mm, 肉厚 mm, Ae cm2, Ie 10^3 cm4 as Single, 種別 Int16 0 = A). The standard PHC pile
    sizes (JIS A 5373, outer diameter / wall thickness) 300/60 ... 1200/150; Ae and Ie are the
    concrete annulus's pi/4 (D^2 - d^2) and pi/64 (D^4 - d^4) with d = D - 2t, in cm."""
    sizes = ((300, 60), (350, 65), (400, 65), (450, 70), (500, 80), (600, 90), (700, 100),
             (800, 110), (900, 120), (1000, 130), (1100, 140), (1200, 150))
    for i, (dia, t) in enumerate(sizes):
        do, di = dia / 10, (dia - 2 * t) / 10
        ae = math.pi / 4 * (do ** 2 - di ** 2)
        ie = math.pi / 64 * (do ** 4 - di ** 4) / 1000
        put(buf, 4909 + 18 * i, "ffffh", dia, t, round(ae, 1), round(ie, 2), 0)


def wall(buf):
    """015 地下外壁の設計's plate tables (wall_150, bounds 0-2): from byte 5941, for each support
    (0 four edges fixed, 1 the top pinned, 2 the top free; the other three edges fixed) and each
    load (0 uniform q, 1 triangular, 0 at the top to q at the bottom) 8 rows of 16 Int16 for L/H
    0.5 to 2.0 by 0.1, x 10⁴: |M| at the top edge, the largest vertical M in the span, |M| at the
    bottom edge (per q·H²), |M| at the side edges, the largest horizontal M (per q·H²), the edge
    reactions at the middle of the top, the bottom and the sides (per q·H). From plate() with the
    wall's height as lx (x down from the top), Poisson's ratio 0, extrapolated from two grids as
    the slab tables are; the file grows to hold them. Its bar defaults at 5149 (frmWall1): 15 Int16,
    per cell (縦筋上部, 縦筋中央, 縦筋下部, 横筋端部, 横筋中央) a kei index, the smallest and the
    largest pitch index: D13 from @100 to @200."""
    buf.extend(bytes(5941 + 768 * 2 - 1 - len(buf)))
    for cell in range(5):
        put(buf, 5149 + 6 * cell, "hhh", 2, 2, 6)
    for b, edges in enumerate(("CCCC", "SCCC", "FCCC")):
        for f in (0, 1):
            for c in range(16):
                v = [plate(edges, 0.5 + 0.1 * c, n, "ut"[f]) for n in (10, 20)]
                for row in range(8):
                    put(buf, 5941 + 2 * (256 * b + 128 * f + 16 * row + c), "h", round(1e4 * (4 * v[1][row] - v[0][row]) / 3))


def build():
    buf = bytearray(SIZE)
    put(buf, 5818, "i", 0)
    put(buf, 5862, "i", 0)
    pile_q(buf)
    pile_f(buf)
    slab(buf)
    kai(buf)
    wall(buf)
    yoh(buf)
    phc(buf)
    return buf


if __name__ == "__main__":
    data = build()                    # a few minutes (the plate tables): the old file stays till then
    with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "RC7W.TBL"), "wb") as f:
        f.write(data)
