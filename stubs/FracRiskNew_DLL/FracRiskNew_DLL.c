/* FracRiskNew_DLL.c - a stand-in for the Windows-only native FracRiskNew_DLL.dll, which cannot be
 * had here. It is NOT the original analysis: it computes a plain single-flight probability of
 * failure (SFPoF) from the inputs, with this model:
 *  - Times: NT_STEP0 (start) to NT_MAX0 (end) in 500 even steps (one point at NT_STEP0 when
 *    NT_MAX0 <= NT_STEP0), plus each inspection time strictly inside that span twice (SFPoF just
 *    before, then just after the repair). Npoints <= 1002.
 *  - Initial cracks: EIFS table as bins: CDF[0] at size[0], CDF[i]-CDF[i-1] at the interval's
 *    UPPER size size[i]; the weights are normalised by their sum (the last CDF).
 *  - Growth: a bin's "curve time" is the crack growth curve's time at its size (inverse linear
 *    interpolation; below the first size -> the first time; above the last size -> failed at
 *    once); its size at time t is the curve at curve time + (t - birth). Past the curve's end the
 *    bin is failed: it contributes its whole weight (P = 1) from then on and stays failed (it is
 *    not inspected or repaired). With fewer than 2 curve points cracks do not grow.
 *  - Strength at size a: KC_VARY0 = 0: residual strength table (linear, clamped). KC_VARY0 = 1:
 *    Kc/(beta(a)*sqrt(pi*a)), beta from the beta table (linear, clamped), Kc ~ normal(KC_AVG0,
 *    KC_STD0) summed from max(DKC0, KC_AVG0-6*KC_STD0) to KCMAX0 in steps of DKC0 (normal pdf
 *    weights, normalised; Kc = KC_AVG0 only when KC_STD0 <= 0; for speed this P(failure) is
 *    tabulated at 4000 even curve times, linear in log10 P). Strength capped at FY0 if FY0 > 0.
 *  - Failure in a flight: P(peak stress > strength): stress exceedance table, linear in
 *    log10(exceedance), STR_y[0] below the first stress, extrapolated log-linearly from the last
 *    two points above the last stress; or, if GUMBEL_MAX_STR0 = 1, 1-exp(-exp(-(s-A)/B)).
 *    SFPoF(t) = sum over bins of weight * P(failure | size at t), clamped to [0,1].
 *  - Inspection at T: each live bin's weight share POI0*POD(size) is found and repaired (POD_TYPE0
 *    = 0: Phi((ln a - MU0)/SIGMA0); else the POD table, linear, clamped); all shares found at T
 *    form one new generation born at T with the EIFS weights. Inspections outside the span are
 *    ignored, equal times count once, at most 250 are used; Ndata_INSP = 12345 or <= 0 means none.
 *    An inspection on a grid time replaces that grid point by its before/after pair.
 *  - Progress: after each evenly spaced time the count of those times done (1..501) is written
 *    as one line to ProgressFile ('\' read as '/', "//" collapsed; failures ignored).
 * Inputs the model leaves unused: Analysis_Type, NF0, cNFT0, cNFS0, FTIME0, COV_C0, COV_P0, CL0.
 * Build: gcc -shared -fPIC -O2 -o libFracRiskNew_DLL.so FracRiskNew_DLL.c -lm */
#include <math.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#ifndef M_PI
#define M_PI 3.14159265358979323846
#endif
#ifndef M_SQRT2
#define M_SQRT2 1.41421356237309504880
#endif
#define MAXPTS 1002
#define NSTEPS 500
#define MAXKC 400
#define NTAB 4000

static int cnt(const int *n) { return (n && *n > 0) ? *n : 0; }
static double val(const double *p, double dflt) { return (p && isfinite(*p)) ? *p : dflt; }

/* linear interpolation y(x), x increasing, clamped at the ends */
static double interp(int n, const double *x, const double *y, double v) {
    if (n <= 0) return 0.0;
    if (n == 1 || !(v > x[0])) return y[0];
    if (v >= x[n - 1]) return y[n - 1];
    int i = 1;
    while (i < n - 1 && v > x[i]) i++;
    double d = x[i] - x[i - 1];
    return d > 0 ? y[i - 1] + (y[i] - y[i - 1]) * (v - x[i - 1]) / d : y[i];
}

typedef struct {
    int nS, gumbel; const double *sx, *sy; double ga, gb;
    int kcv, nR, nB; const double *rx, *ry, *bx, *by; double fy;
    int nkc; double kc[MAXKC], kw[MAXKC];
} Model;

static double lg(double y) { return log10(y > 1e-300 ? y : 1e-300); }

/* probability that the flight's peak stress exceeds s */
static double exceed(const Model *m, double s) {
    double p;
    if (m->gumbel == 1) {
        if (m->gb > 0) p = 1.0 - exp(-exp(-(s - m->ga) / m->gb));
        else p = s < m->ga ? 1.0 : 0.0;
    } else {
        int n = m->nS;
        if (n <= 0) return 0.0;
        if (n == 1 || !(s > m->sx[0])) p = m->sy[0];
        else if (s <= m->sx[n - 1]) {
            int i = 1;
            while (i < n - 1 && s > m->sx[i]) i++;
            double d = m->sx[i] - m->sx[i - 1];
            double l = d > 0 ? lg(m->sy[i - 1]) + (lg(m->sy[i]) - lg(m->sy[i - 1])) * (s - m->sx[i - 1]) / d : lg(m->sy[i]);
            p = pow(10.0, l);
        } else {
            double d = m->sx[n - 1] - m->sx[n - 2];
            double sl = d > 0 ? (lg(m->sy[n - 1]) - lg(m->sy[n - 2])) / d : 0.0;
            if (sl > 0) sl = 0; /* never rise above the last point */
            p = pow(10.0, lg(m->sy[n - 1]) + sl * (s - m->sx[n - 1]));
        }
    }
    return p > 0 ? (p < 1 ? p : 1.0) : 0.0;
}

/* probability of failure in one flight of a structure with a crack of size a */
static double pfail(const Model *m, double a) {
    if (m->kcv != 1) {
        double s = interp(m->nR, m->rx, m->ry, a);
        if (m->fy > 0 && s > m->fy) s = m->fy;
        return exceed(m, s);
    }
    double beta = m->nB > 0 ? interp(m->nB, m->bx, m->by, a) : 1.0;
    double g = beta * sqrt(M_PI * (a > 0 ? a : 0.0)), p = 0.0;
    for (int j = 0; j < m->nkc; j++) {
        double s = g > 0 ? m->kc[j] / g : HUGE_VAL;
        if (m->fy > 0 && s > m->fy) s = m->fy;
        p += m->kw[j] * exceed(m, s);
    }
    return p;
}

typedef struct { int n; const double *t, *a; } Curve;

static double curve_time(const Curve *c, double a) { /* +inf: beyond the curve, failed */
    if (c->n < 2) return 0.0;
    if (a > c->a[c->n - 1]) return HUGE_VAL;
    return interp(c->n, c->a, c->t, a);
}

typedef struct { /* the crack population: generations of EIFS bins */
    Model m; Curve c; int nE, ngen, podtype, nP; const double *aE, *px, *py;
    double *pE, *tauE, *w, *birth, tend, poi, mu, sg, *ltab, h;
} Pop;

/* P(failure) of a crack at curve time tau; with variable Kc, from a table of log10 P over the
 * curve's time span (NTAB even steps, interpolated linearly in tau) to keep the run short */
static double pf_tau(const Pop *P, int i, double tau) {
    if (P->c.n < 2) return pfail(&P->m, P->aE[i]);
    if (!P->ltab) return pfail(&P->m, interp(P->c.n, P->c.t, P->c.a, tau));
    double x = (tau - P->c.t[0]) / P->h;
    int j = x > 0 ? (int)x : 0;
    if (j >= NTAB - 1) return pow(10.0, P->ltab[NTAB - 1]);
    double l = P->ltab[j] + (P->ltab[j + 1] - P->ltab[j]) * (x > 0 ? x - j : 0);
    return l < -299 ? 0.0 : pow(10.0, l);
}

/* SFPoF at time t; with insp, also take out the found share (returned in *moved) */
static double sfpof(Pop *P, double t, int insp, double *moved) {
    double sf = 0;
    for (int g = 0; g < P->ngen; g++) for (int i = 0; i < P->nE; i++) {
        double *wi = &P->w[g * P->nE + i], tau = P->tauE[i] + (t - P->birth[g]);
        if (!(*wi > 0)) continue;
        if (!(tau <= P->tend)) { sf += *wi; continue; } /* failed: stays failed */
        sf += *wi * pf_tau(P, i, tau);
        if (!insp) continue;
        double a = P->c.n < 2 ? P->aE[i] : interp(P->c.n, P->c.t, P->c.a, tau);
        double pod = P->podtype == 0
            ? (a <= 0 ? 0 : P->sg > 0 ? 0.5 * erfc(-(log(a) - P->mu) / (P->sg * M_SQRT2)) : log(a) >= P->mu)
            : interp(P->nP, P->px, P->py, a);
        double f = P->poi * pod;
        f = f > 0 ? (f < 1 ? f : 1) : 0;
        *moved += *wi * f; *wi *= 1 - f;
    }
    return sf > 0 ? (sf < 1 ? sf : 1) : 0; /* also maps NaN to 0 */
}

static void progress(const char *path, int k) {
    if (!path || !*path) return;
    FILE *f = fopen(path, "w");
    if (f) { fprintf(f, "%d\n", k); fclose(f); }
}

static int cmpd(const void *x, const void *y) {
    double a = *(const double *)x, b = *(const double *)y;
    return (a > b) - (a < b);
}

void FracRiskNew_DLL(int *Analysis_Type, int *Ndata_cgc, double *Cgc_time, double *Cgc_size, int *Ndata_EIFS,
    double *EIF_size, double *EIF_CDF, int *Ndata_STR, double *STR_x, double *STR_y,
    int *Ndata_RST, double *RST_x, double *RST_y, int *Ndata_POD, double *POD_x, double *POD_y,
    int *Ndata_Beta, double *Beta_x, double *Beta_y, int *Ndata_INSP, double *INSP_T, int *NT_STEP0,
    int *NT_MAX0, int *POD_TYPE0, double *MU0, double *SIGMA0, double *POI0, int *KC_VARY0,
    double *FY0, double *KC_AVG0, double *KC_STD0, double *DKC0, double *KCMAX0, int *GUMBEL_MAX_STR0, double *GUMBEL_A0, double *GUMBEL_B0,
    int *NF0, int *cNFT0, int *cNFS0, double *FTIME0, double *COV_C0, double *COV_P0, double *CL0, int *Npoints,
    double *Analysis_points, double *SFPoF, char *ProgressFile)
{
    (void)Analysis_Type; (void)NF0; (void)cNFT0; (void)cNFS0; (void)FTIME0; (void)COV_C0; (void)COV_P0; (void)CL0;
    if (!Npoints || !Analysis_points || !SFPoF) return;
    *Npoints = 0;

    char *path = NULL; /* Windows-style path -> POSIX */
    if (ProgressFile && (path = malloc(strlen(ProgressFile) + 1))) {
        size_t j = 0;
        for (const char *s = ProgressFile; *s; s++) {
            char ch = *s == '\\' ? '/' : *s;
            if (ch == '/' && j > 0 && path[j - 1] == '/') continue;
            path[j++] = ch;
        }
        path[j] = 0;
    }

    Model m = {0};
    m.nS = STR_x && STR_y ? cnt(Ndata_STR) : 0; m.sx = STR_x; m.sy = STR_y;
    m.gumbel = GUMBEL_MAX_STR0 ? *GUMBEL_MAX_STR0 : 0; m.ga = val(GUMBEL_A0, 0); m.gb = val(GUMBEL_B0, 0);
    m.kcv = KC_VARY0 ? *KC_VARY0 : 0; m.fy = val(FY0, 0);
    m.nR = RST_x && RST_y ? cnt(Ndata_RST) : 0; m.rx = RST_x; m.ry = RST_y;
    m.nB = Beta_x && Beta_y ? cnt(Ndata_Beta) : 0; m.bx = Beta_x; m.by = Beta_y;
    double kavg = val(KC_AVG0, 0), kstd = val(KC_STD0, 0), dk = val(DKC0, 0), kmax = val(KCMAX0, 0);
    m.nkc = 1; m.kc[0] = kavg; m.kw[0] = 1.0;
    if (kstd > 0) {
        double k0 = kavg - 6 * kstd;
        if (dk <= 0) dk = kstd / 20;
        if (k0 < dk) k0 = dk;
        if (kmax <= k0) kmax = kavg + 6 * kstd;
        if ((kmax - k0) / dk > MAXKC - 1) dk = (kmax - k0) / (MAXKC - 1);
        double sum = 0; int n = 0;
        for (double k = k0; k <= kmax * (1 + 1e-12) && n < MAXKC; k = k0 + n * dk) {
            double z = (k - kavg) / kstd;
            m.kc[n] = k; m.kw[n] = exp(-0.5 * z * z); sum += m.kw[n]; n++;
        }
        if (sum > 0) { m.nkc = n; for (int j = 0; j < n; j++) m.kw[j] /= sum; }
    }

    Pop P = {0};
    P.m = m; P.c.n = Cgc_time && Cgc_size ? cnt(Ndata_cgc) : 0; P.c.t = Cgc_time; P.c.a = Cgc_size;
    P.nE = EIF_size && EIF_CDF ? cnt(Ndata_EIFS) : 0;
    P.podtype = POD_TYPE0 ? *POD_TYPE0 : 0; P.nP = POD_x && POD_y ? cnt(Ndata_POD) : 0; P.px = POD_x; P.py = POD_y;
    P.poi = val(POI0, 0); P.mu = val(MU0, 0); P.sg = val(SIGMA0, 0);
    P.tend = P.c.n >= 2 ? P.c.t[P.c.n - 1] : HUGE_VAL;
    if (m.nkc > 1 && P.c.n >= 2 && P.tend > P.c.t[0] && (P.ltab = malloc(NTAB * sizeof(double)))) {
        P.h = (P.tend - P.c.t[0]) / (NTAB - 1);
        for (int j = 0; j < NTAB; j++) {
            double p = pfail(&P.m, interp(P.c.n, P.c.t, P.c.a, P.c.t[0] + j * P.h));
            P.ltab[j] = log10(p > 1e-300 ? p : 1e-300);
        }
    }
    int nE = P.nE, ni = 0, n_given = Ndata_INSP ? *Ndata_INSP : 0;
    double T0 = NT_STEP0 ? *NT_STEP0 : 0, T1 = NT_MAX0 ? *NT_MAX0 : 0, tot = 0;
    int nsteps = T1 > T0 ? NSTEPS : 0;
    double *ins = (n_given > 0 && n_given != 12345 && INSP_T) ? malloc(n_given * sizeof(double)) : NULL;
    if (ins) for (int i = 0; i < n_given; i++)
        if (INSP_T[i] > T0 && INSP_T[i] < T1) ins[ni++] = INSP_T[i];
    if (ni > 1) qsort(ins, ni, sizeof(double), cmpd);
    int nu = 0; /* equal inspection times count once */
    for (int i = 0; i < ni; i++) if (!nu || ins[i] > ins[nu - 1]) ins[nu++] = ins[i];
    ni = nu < (MAXPTS - nsteps - 1) / 2 ? nu : (MAXPTS - nsteps - 1) / 2;
    P.pE = calloc(nE + 1, sizeof(double)); P.tauE = calloc(nE + 1, sizeof(double));
    P.aE = EIF_size; P.w = calloc((size_t)(ni + 1) * nE + 1, sizeof(double)); P.birth = calloc(ni + 1, sizeof(double));
    if (P.pE && P.tauE && P.w && P.birth) {
        for (int i = 0; i < nE; i++) { /* EIFS bins: CDF differences at the upper size */
            double cd = val(&EIF_CDF[i], 0), prev = i ? val(&EIF_CDF[i - 1], 0) : 0;
            P.pE[i] = cd > prev ? cd - prev : 0; tot += P.pE[i];
            P.tauE[i] = curve_time(&P.c, val(&EIF_size[i], 0));
        }
        for (int i = 0; i < nE; i++) P.w[i] = P.pE[i] = tot > 0 ? P.pE[i] / tot : 0;
        P.birth[0] = T0; P.ngen = 1;
        int npts = 0, next = 0;
        for (int k = 0; k <= nsteps; k++) {
            double t = nsteps ? T0 + (T1 - T0) * k / nsteps : T0;
            int ongrid = 0;
            for (; next < ni && ins[next] <= t && npts + 2 <= MAXPTS; next++) {
                double te = ins[next], moved = 0, before = sfpof(&P, te, 1, &moved);
                P.birth[P.ngen] = te; /* the repaired shares: one new generation from the EIFS */
                for (int i = 0; i < nE; i++) P.w[P.ngen * nE + i] = moved * P.pE[i];
                P.ngen++;
                Analysis_points[npts] = te; SFPoF[npts++] = before;
                Analysis_points[npts] = te; SFPoF[npts++] = sfpof(&P, te, 0, NULL);
                if (te == t) ongrid = 1; /* the pair replaces that grid point */
            }
            if (!ongrid && npts < MAXPTS) { Analysis_points[npts] = t; SFPoF[npts++] = sfpof(&P, t, 0, NULL); }
            progress(path, k + 1);
        }
        *Npoints = npts;
    }
    free(P.pE); free(P.tauE); free(ins); free(P.w); free(P.birth); free(P.ltab); free(path);
}
