/*
 * Stand-in for the layout optimization engine VIP10.DLL, which cannot be had here. It is not the
 * engine: a plain greedy placement that lets the program's Optimize, Analyze and Print Output Data
 * run on a real answer computed from the problem.
 *
 * RALBEVOfort(path) reads the .INP that GenRALBEVOInp writes, places the modules (anchored ones
 * at their lower-left corner, the others one by one at the free spot beside the placed ones that
 * adds the least cost), then writes <name>.PLT in the order LoadOptimalLayout reads and a plain
 * report <name>.OUT. Where it cannot solve, the .PLT holds one of the headers the program knows.
 */
#include <ctype.h>
#include <math.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAXB 502

static char title[512];
static int nb, iobj, order, func, sym, nbounds, nsets, nbound;
static double weight, enclosure, px, py;
static double dat[MAXB][19], cost[MAXB][MAXB], disc[21][21], bnd[51][4];
static int bpair[MAXB][2], ndisc[21];
static double bval[MAXB];
/* the layout: centre, dimensions, placed flag, rotated flag */
static double cx[MAXB], cy[MAXB], dx[MAXB], dy[MAXB];
static int placed[MAXB], rotated[MAXB], pd[MAXB], pdflag;

static FILE *in;

/* Next number of the file: skips blanks, commas, quotes and the #...# of booleans. */
static double num(void)
{
    int c;
    char buf[64];
    int n = 0;
    while ((c = fgetc(in)) != EOF && !(isdigit(c) || c == '-' || c == '+' || c == '.'))
        if (c == '#') { /* #TRUE# or #FALSE# */
            int t = fgetc(in);
            while ((c = fgetc(in)) != EOF && c != '#') ;
            return t == 'T' ? -1 : 0;
        }
    while (c != EOF && n < 63 && (isdigit(c) || strchr("+-.eE", c))) {
        buf[n++] = (char)c;
        c = fgetc(in);
    }
    buf[n] = 0;
    return atof(buf);
}

static int read_input(const char *path)
{
    int i, j, k, s, n;
    in = fopen(path, "r");
    if (!in) return 0;
    if (!fgets(title, sizeof title, in)) { fclose(in); return 0; }
    title[strcspn(title, "\r\n")] = 0;
    nb = (int)num();
    if (nb < 0 || nb >= MAXB) { fclose(in); return 0; }
    iobj = (int)num(); order = (int)num(); func = (int)num();
    weight = num(); enclosure = num();
    for (i = 1; i <= nb; i++) {
        for (k = 0; k < 5; k++) num(); /* padding lies inside the module: no effect on placement */
        for (k = 0; k <= 17; k++) dat[i][k] = num();
    }
    sym = (int)num();
    for (i = 1; i <= nb; i++)
        for (j = 1; j <= nb; j++) cost[i][j] = num();
    nbounds = (int)num();
    for (k = 1; k <= nbounds && k < MAXB; k++) {
        bpair[k][0] = (int)num(); bpair[k][1] = (int)num(); bval[k] = num();
    }
    nsets = (int)num();
    for (k = 1; k <= nsets && k <= 20; k++) {
        s = (int)num(); n = (int)num();
        ndisc[k] = n > 20 ? 20 : n;
        for (i = 1; i <= (n > 1 ? n : 1); i++) {
            double v = num();
            if (i <= 20) disc[k][i] = v;
        }
        (void)s;
    }
    nbound = (int)num(); px = num(); py = num();
    for (k = 1; k <= nbound && k <= 50; k++)
        for (i = 0; i < 4; i++) bnd[k][i] = num();
    fclose(in);
    return 1;
}

static double dist(double x1, double y1, double x2, double y2)
{
    double a = fabs(x1 - x2), b = fabs(y1 - y2);
    if (iobj == 2) return sqrt(a * a + b * b);
    if (iobj == 3) return a * a + b * b;
    return a + b;
}

/* pick (k = 5) or drop (k = 7) point of module i, its offset from the centre turned as the module */
static void point(int i, int k, double *x, double *y)
{
    double ox = dat[i][k] - dat[i][3] / 2, oy = dat[i][k + 1] - dat[i][4] / 2;
    if (!pd[i]) { *x = cx[i]; *y = cy[i]; return; }
    if (rotated[i]) { *x = cx[i] - oy; *y = cy[i] + ox; }
    else { *x = cx[i] + ox; *y = cy[i] + oy; }
}

static void envelope(double *x0, double *y0, double *x1, double *y1)
{
    int i;
    *x0 = *y0 = 1e30; *x1 = *y1 = -1e30;
    for (i = 1; i <= nb; i++) if (placed[i]) {
        if (cx[i] - dx[i] / 2 < *x0) *x0 = cx[i] - dx[i] / 2;
        if (cy[i] - dy[i] / 2 < *y0) *y0 = cy[i] - dy[i] / 2;
        if (cx[i] + dx[i] / 2 > *x1) *x1 = cx[i] + dx[i] / 2;
        if (cy[i] + dy[i] / 2 > *y1) *y1 = cy[i] + dy[i] / 2;
    }
}

static double area(void)
{
    double x0, y0, x1, y1;
    envelope(&x0, &y0, &x1, &y1);
    return x1 < x0 ? 0 : (x1 - x0) * (y1 - y0);
}

/* Flow cost between modules i < j, as the program's OBJCAL: from the drop point of one module to
 * the pick point of the other, the reverse direction counted when asked for or with pick/drop data. */
static double paircost(int i, int j, int reverse)
{
    double ax, ay, bx, by, t;
    point(i, 7, &ax, &ay); point(j, 5, &bx, &by);
    t = dist(ax, ay, bx, by) * cost[i][j];
    if (reverse || pdflag) {
        point(j, 7, &ax, &ay); point(i, 5, &bx, &by);
        t += dist(ax, ay, bx, by) * cost[j][i];
    }
    return t;
}

static double flowcost(int reverse)
{
    int i, j;
    double t = 0;
    for (i = 1; i < nb; i++)
        for (j = i + 1; j <= nb; j++)
            if (placed[i] && placed[j]) t += paircost(i, j, reverse);
    return t;
}

static double objective(int f)
{
    double t = flowcost(f == 2 || f == 4);
    return f >= 3 ? t + weight * area() : t;
}

static int overlaps(int i)
{
    int j;
    for (j = 1; j <= nb; j++)
        if (j != i && placed[j] && fabs(cx[i] - cx[j]) < (dx[i] + dx[j]) / 2 - 1e-6 &&
            fabs(cy[i] - cy[j]) < (dy[i] + dy[j]) / 2 - 1e-6) return 1;
    return 0;
}

static int inside(int i)
{
    int k;
    double a = 0, w;
    if (nbound == 0) return 1;
    for (k = 1; k <= nbound && k <= 50; k++) {
        w = fmin(cx[i] + dx[i] / 2, bnd[k][0] + bnd[k][2]) - fmax(cx[i] - dx[i] / 2, bnd[k][0]);
        if (w > 0) {
            double h = fmin(cy[i] + dy[i] / 2, bnd[k][1] + bnd[k][3]) - fmax(cy[i] - dy[i] / 2, bnd[k][1]);
            if (h > 0) a += w * h;
        }
    }
    return a >= dx[i] * dy[i] - 1e-6;
}

/* The shapes module i may take: hard as given (turned too where its orientation may vary), soft
 * with its discrete aspect ratios or the ratio of its range nearest to a square. */
static int shapes(int i, double *sx, double *sy, int *rot)
{
    int n = 0, k, s = (int)dat[i][12];
    if (dat[i][16] != 1) {
        sx[n] = dat[i][3]; sy[n] = dat[i][4]; rot[n++] = 0;
        if (dat[i][13] == 1 && dat[i][3] != dat[i][4]) { sx[n] = dat[i][4]; sy[n] = dat[i][3]; rot[n++] = 1; }
        return n;
    }
    if (s > 0 && s <= nsets && s <= 20 && ndisc[s] > 0) {
        for (k = 1; k <= ndisc[s]; k++) if (disc[s][k] > 0) {
            sx[n] = sqrt(dat[i][9] / disc[s][k]); sy[n] = sqrt(dat[i][9] * disc[s][k]); rot[n++] = 0;
        }
        if (n) return n;
    }
    {
        double ar = 1;
        if (dat[i][10] > 0 && ar < dat[i][10]) ar = dat[i][10];
        if (dat[i][11] > 0 && ar > dat[i][11]) ar = dat[i][11];
        sx[0] = sqrt(dat[i][9] / ar); sy[0] = sqrt(dat[i][9] * ar); rot[0] = 0;
    }
    return 1;
}

/* Puts module i where it adds the least cost: beside each placed module, on each side, aligned
 * with either end of that side; the first module goes to the start point. */
static void place(int i)
{
    double sx[21], sy[21], best = 1e300, bx = 0, by = 0, bdx = 1, bdy = 1, c;
    int rot[21], ns = shapes(i, sx, sy, rot), s, j, k, side, end, any = 0, bout = 1, brot = 0, out;
    for (j = 1; j <= nb; j++) any |= placed[j];
    for (s = 0; s < ns; s++) {
        dx[i] = sx[s]; dy[i] = sy[s]; rotated[i] = rot[s];
        for (j = 0; j <= nb; j++) {
            if (j == 0 ? any : !placed[j]) continue;
            for (side = 0; side < 4; side++)
                for (end = 0; end < 2; end++) {
                    if (j == 0) {
                        if (side || end) continue;
                        cx[i] = px + dx[i] / 2; cy[i] = py + dy[i] / 2;
                    } else if (side < 2) { /* right or left of j */
                        cx[i] = cx[j] + (side ? -1 : 1) * (dx[j] + dx[i]) / 2;
                        cy[i] = end ? cy[j] + (dy[j] - dy[i]) / 2 : cy[j] - (dy[j] - dy[i]) / 2;
                    } else { /* above or below j */
                        cy[i] = cy[j] + (side == 3 ? -1 : 1) * (dy[j] + dy[i]) / 2;
                        cx[i] = end ? cx[j] + (dx[j] - dx[i]) / 2 : cx[j] - (dx[j] - dx[i]) / 2;
                    }
                    if (overlaps(i)) continue;
                    out = !inside(i);
                    placed[i] = 1;
                    c = func >= 3 ? weight * area() : 0;
                    for (k = 1; k <= nb; k++)
                        if (k != i && placed[k]) c += k < i ? paircost(k, i, func % 2 == 0) : paircost(i, k, func % 2 == 0);
                    placed[i] = 0;
                    if (out < bout || (out == bout && c < best - 1e-9)) {
                        best = c; bout = out; bx = cx[i]; by = cy[i]; bdx = dx[i]; bdy = dy[i]; brot = rotated[i];
                    }
                }
        }
    }
    cx[i] = bx; cy[i] = by; dx[i] = bdx; dy[i] = bdy; rotated[i] = brot; placed[i] = 1;
}

/* 1 when the modules linked by cost form one cluster */
static int connected(void)
{
    int seen[MAXB] = {0}, stack[MAXB], top = 0, i, j, n = 1;
    if (nb < 2) return 1;
    seen[1] = 1; stack[top++] = 1;
    while (top) {
        i = stack[--top];
        for (j = 1; j <= nb; j++)
            if (!seen[j] && (cost[i][j] > 0 || cost[j][i] > 0)) { seen[j] = 1; n++; stack[top++] = j; }
    }
    return n == nb;
}

static void plt_header(const char *plt, const char *header)
{
    FILE *f = fopen(plt, "w");
    if (f) { fprintf(f, "%s\n", header); fclose(f); }
}

void RALBEVOfort(char *arg)
{
    char inp[512], plt[512], out[512], *dot;
    int i, j, k, order_i[MAXB], nout = 0;
    double weightsum[MAXB], x0, y0, x1, y1;
    FILE *f;

    strncpy(inp, arg, 256);
    inp[256] = 0;
    for (dot = inp; *dot; dot++) if (*dot == '\\') *dot = '/';
    strcpy(plt, inp);
    dot = strrchr(plt, '.');
    if (!dot || strchr(dot, '/')) dot = plt + strlen(plt);
    strcpy(dot, ".PLT");
    strcpy(out, plt);
    strcpy(out + (dot - plt), ".OUT");
    memset(placed, 0, sizeof placed);
    memset(ndisc, 0, sizeof ndisc);
    if (!read_input(inp)) { plt_header(plt, "INVALID"); return; }

    pdflag = 0;
    for (i = 1; i <= nb; i++) {
        pd[i] = dat[i][5] != 0 || dat[i][6] != 0 || dat[i][7] != 0 || dat[i][8] != 0;
        pdflag |= pd[i];
        rotated[i] = 0;
    }
    if (!connected()) { plt_header(plt, "DISJOINT"); return; }

    /* anchored modules at their lower-left corner */
    for (i = 1; i <= nb; i++)
        if (dat[i][17] >= 1) {
            dx[i] = dat[i][3]; dy[i] = dat[i][4];
            cx[i] = dat[i][1] + dx[i] / 2; cy[i] = dat[i][2] + dy[i] / 2;
            if (overlaps(i)) { plt_header(plt, "ERRPOINTOVERLAP"); return; }
            placed[i] = 1;
        }
    for (i = 1; i <= nb; i++)
        if (placed[i] && nbound > 0 && fabs(px - cx[i]) < dx[i] / 2 && fabs(py - cy[i]) < dy[i] / 2) {
            plt_header(plt, "ERRPOINTOVERLAP"); return;
        }

    /* the others, most costly first; the seed turns the order */
    k = 0;
    for (i = 1; i <= nb; i++)
        if (!placed[i]) {
            weightsum[i] = 0;
            for (j = 1; j <= nb; j++) weightsum[i] += cost[i][j] + cost[j][i];
            order_i[k++] = i;
        }
    for (i = 1; i < k; i++)
        for (j = i; j > 0 && weightsum[order_i[j]] > weightsum[order_i[j - 1]]; j--) {
            int t = order_i[j]; order_i[j] = order_i[j - 1]; order_i[j - 1] = t;
        }
    for (i = 0; i < k; i++) place(order_i[(i + (k ? order % k : 0)) % k]);
    /* two passes of taking each out and putting it back where it costs least */
    for (j = 0; j < 2; j++)
        for (i = 0; i < k; i++) { placed[order_i[i]] = 0; place(order_i[i]); }

    for (k = 1; k <= nbounds && k < MAXB; k++) {
        int a = bpair[k][0], b = bpair[k][1];
        if (a >= 1 && a <= nb && b >= 1 && b <= nb && dist(cx[a], cy[a], cx[b], cy[b]) > bval[k] + 1e-6) {
            plt_header(plt, "ERRUBDIST"); return;
        }
    }
    for (i = 1; i <= nb; i++) nout += dat[i][17] < 1 && !inside(i);

    f = fopen(plt, "w");
    if (!f) return;
    fprintf(f, "PLOT\n");
    for (k = 1; k <= 4; k++) fprintf(f, "%.9g\n", objective(k));
    fprintf(f, "%.9g\n%.9g\n", area(), objective(func));
    if (nbound > 0) fprintf(f, "%d\n", nout);
    for (i = 1; i <= nb; i++) fprintf(f, "%d, %.9g, %.9g\n", i, dx[i], dy[i]);
    for (i = 1; i <= nb; i++) fprintf(f, "%d, %.9g, %.9g\n", i, cx[i], cy[i]);
    fprintf(f, "%d\n", pdflag);
    if (pdflag)
        for (i = 1; i <= nb; i++)
            fprintf(f, "%.9g, %.9g, %.9g, %.9g, %d\n", pd[i] ? dat[i][5] - dat[i][3] / 2 : 0, pd[i] ? dat[i][6] - dat[i][4] / 2 : 0,
                    pd[i] ? dat[i][7] - dat[i][3] / 2 : 0, pd[i] ? dat[i][8] - dat[i][4] / 2 : 0, pd[i] ? (rotated[i] ? 3 : 1) : 0);
    fclose(f);

    f = fopen(out, "w");
    if (!f) return;
    envelope(&x0, &y0, &x1, &y1);
    fprintf(f, "Layout optimization report\n\nProblem: %s\nModules: %d\nDistance norm: %d\nObjective function: %d\n"
               "Area weight: %g\nSeed: %d\n\n", title, nb, iobj, func, weight, order);
    for (k = 1; k <= 4; k++) fprintf(f, "Objective value %d: %.6f\n", k, objective(k));
    fprintf(f, "Enclosing rectangle: (%.4f, %.4f) to (%.4f, %.4f), area %.6f\n", x0, y0, x1, y1, area());
    if (nbound > 0) fprintf(f, "Modules outside the boundary: %d\n", nout);
    fprintf(f, "\n Module     Length      Width    X-LLC      Y-LLC   X-centre   Y-centre\n");
    for (i = 1; i <= nb; i++)
        fprintf(f, "%7d %10.4f %10.4f %10.4f %10.4f %10.4f %10.4f\n", i, dx[i], dy[i], cx[i] - dx[i] / 2,
                cy[i] - dy[i] / 2, cx[i], cy[i]);
    fclose(f);
}
