/*
 * STAND-IN for the native TeltavelTheBest.dll, built as libTeltavelTheBest.so (011_SollaZa builds it with gcc).
 * It exports the 29 routines that 006_TaldaNo calls, in the argument layout 011 declares: every ByRef argument
 * is a pointer (Integer = int32, Long = int64, Single = float, Double = double, Boolean = 4-byte BOOL), a
 * VBByRefStr string is a char buffer followed by its length by value.
 *
 * Real values, from the usual formulas (pressures in bar absolute, temperatures in degC, relative humidity
 * in %, humidity ratio in g/kg of dry air, enthalpy in kJ/kg of dry air):
 *   water/steam saturation  PSL, TSL          IAPWS-IF97 region 4 (over ice below 0.01 degC: Magnus-Sonntag)
 *   latent heat of water    CALEN             r = 2501 - 2.326 t kJ/kg
 *   moist air               PROP1, PRO13 (humidity ratio), PROP4, PROPUS (relative humidity), PROP5 (density),
 *                           PROPA (enthalpy, specific volume), PRO12 (wet bulb), PRO11 (relative humidity from
 *                           dry and wet bulb), ASHRAE Fundamentals ch. 1 (ideal gases, Ra 287.042, Rw 461.524)
 *
 * PLAIN STAND-IN for the rest (no real fluid data base, no coil engine):
 *   INIZFLUIDO reads a stand-in fluid file of "KEY values" lines (# starts a comment):
 *     TC  critical temperature K      PC  critical pressure bar     M  molar mass     OMEGA  acentric factor
 *     GLIDE  temperature glide K      RHO, CP, K, MU  liquid density kg/m3, cp kJ/kgK, conductivity W/mK,
 *     viscosity Pa s, each "a b c" = a + b t + c t^2 (t degC)    TF  "a b" freezing point a + b conc (degC)
 *     LIM  eight limits: Tmin Tmax Pmin Pmax TminSat TmaxSat PminSat PmaxSat (degC, bar)    CLIM cmin cmax
 *   REFR gives the saturation pressure (bar, Wilson's equation from TC, PC, OMEGA); NEWREFR and PROPTHPHMXSH
 *   give the liquid properties from RHO, CP, K, MU; PROPTHPHMXSH reports 655 below the freezing point and 656
 *   at or above the boiling point of water at the given pressure, leaving the properties at zero.
 *   A fluid index never initialised gives zeros. The coil routines (GLOBALDLL, GRIGLIADATI, GRIGLIAPASSI, C06,
 *   PARIAN, EBILTER, DATISCAMBIO, TUBOCALC, INIZAPPLI, DammiTdewCond) compute nothing and leave their outputs
 *   at zero.
 */
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

/* ---------- water and steam ---------- */

static const double n[11] = { 0, 0.11670521452767e4, -0.72421316703206e6, -0.17073846940092e2,
    0.12020824702470e5, -0.32325550322333e7, 0.14915108613530e2, -0.48232657361591e4,
    0.40511340542057e6, -0.23855557567849, 0.65017534844798e3 };

/* saturation pressure of water in Pa at t degC */
static double psat(double t)
{
    double T = t + 273.15, th, A, B, C, x;
    if (t < 0.01)
        return 611.2 * exp(22.46 * t / (272.62 + t));
    th = T + n[9] / (T - n[10]);
    A = th * th + n[1] * th + n[2];
    B = n[3] * th * th + n[4] * th + n[5];
    C = n[6] * th * th + n[7] * th + n[8];
    x = 2 * C / (-B + sqrt(B * B - 4 * A * C));
    return x * x * x * x * 1e6;
}

/* saturation temperature of water in degC at p Pa */
static double tsat(double p)
{
    double b = pow(p / 1e6, 0.25), E, F, G, D;
    if (p < 611.657)
        return 272.62 * log(p / 611.2) / (22.46 - log(p / 611.2));
    E = b * b + n[3] * b + n[6];
    F = n[1] * b * b + n[4] * b + n[7];
    G = n[2] * b * b + n[5] * b + n[8];
    D = 2 * G / (-F - sqrt(F * F - 4 * E * G));
    return (n[10] + D - sqrt((n[10] + D) * (n[10] + D) - 4 * (n[9] + n[10] * D))) / 2 - 273.15;
}

void PSL(float *t, float *p) { *p = (float)(psat(*t) / 1e5); }
void TSL(float *t, float *p) { *t = (float)tsat(*p * 1e5); }

void CALEN(int64_t *lato, int64_t *fluido, float *t, float *cl) { *cl = (float)(2501 - 2.326 * *t); }

/* ---------- moist air ---------- */

#define RA 287.042
#define RW 461.524
#define EPS 0.621945

/* humidity ratio kg/kg from vapour pressure, and back */
static double x_pv(double pv, double p) { return EPS * pv / (p - pv); }
static double pv_x(double x, double p) { return p * x / (EPS + x); }

static double x_rh(double t, double rh, double p) { return x_pv(rh / 100 * psat(t), p); }
static double rh_x(double t, double x, double p) { return 100 * pv_x(x, p) / psat(t); }

/* humidity ratio of air at t whose wet bulb is tw (ASHRAE eq. 33 and 35) */
static double x_wetbulb(double t, double tw, double p)
{
    double xs = x_pv(psat(tw), p);
    if (tw >= 0)
        return ((2501 - 2.326 * tw) * xs - 1.006 * (t - tw)) / (2501 + 1.86 * t - 4.186 * tw);
    return ((2830 - 0.24 * tw) * xs - 1.006 * (t - tw)) / (2830 + 1.86 * t - 2.1 * tw);
}

int PROP1(float *t, float *rh, float *p, float *xs) { *xs = (float)(1000 * x_rh(*t, *rh, *p * 1e5)); return 0; }
int PRO13(float *t, float *rh, float *p, float *xs) { return PROP1(t, rh, p, xs); }
int PROP4(float *t, float *rh, float *p, float *xs) { *rh = (float)rh_x(*t, *xs / 1000, *p * 1e5); return 0; }
int PROPUS(float *t, float *xs, float *p, float *rh) { return PROP4(t, rh, p, xs); }

int PROP5(float *t, float *rh, float *p, float *dn)
{
    double P = *p * 1e5, pv = *rh / 100 * psat(*t), T = *t + 273.15;
    *dn = (float)((P - pv) / (RA * T) + pv / (RW * T));
    return 0;
}

void PROPA(float *t, float *rh, float *p, float *h, float *v, int *ig)
{
    double P = *p * 1e5, x = x_rh(*t, *rh, P);
    *h = (float)(1.006 * *t + x * (2501 + 1.86 * *t));
    *v = (float)(RA * (*t + 273.15) * (1 + x / EPS) / P);
}

int PRO11(float *t, float *tw, float *p, float *rh)
{
    double P = *p * 1e5;
    *rh = (float)rh_x(*t, x_wetbulb(*t, *tw, P), P);
    return 0;
}

int PRO12(float *t, float *rh, float *p, float *tw)
{
    double P = *p * 1e5, x = x_rh(*t, *rh, P), lo = -60, hi = *t, m = hi;
    for (int i = 0; i < 60; i++)
    {
        m = (lo + hi) / 2;
        if (x_wetbulb(*t, m, P) > x) hi = m; else lo = m;
    }
    *tw = (float)m;
    return 0;
}

/* ---------- fluids (plain stand-in) ---------- */

typedef struct
{
    int ok;
    double tc, pc, m, omega, glide, rho[3], cp[3], k[3], mu[3], tf[2], lim[8], clim[2];
} fluid;

static fluid fluids[4][100];

static fluid *find(int64_t lato, int64_t fl)
{
    if (lato < 0 || lato > 3 || fl < 0 || fl > 99 || !fluids[lato][fl].ok)
        return NULL;
    return &fluids[lato][fl];
}

static double poly(const double *c, double t) { return c[0] + c[1] * t + c[2] * t * t; }

static void read_values(const char *s, double *v, int count)
{
    for (int i = 0; i < count; i++)
        v[i] = 0;
    for (int i = 0, used; i < count && sscanf(s, " %lf%n", &v[i], &used) == 1; i++)
        s += used;
}

void INIZFLUIDO(int *indfl, int *lato, int *gin, int *bngl, int *ier, char *filename, int len)
{
    char name[1024], line[512], key[16];
    fluid f;
    FILE *file;
    int at;
    snprintf(name, sizeof name, "%.*s", len, filename);
    *gin = 0;
    if (*lato < 0 || *lato > 3 || *indfl < 0 || *indfl > 99 || !(file = fopen(name, "r")))
    {
        *ier = 1;
        return;
    }
    memset(&f, 0, sizeof f);
    while (fgets(line, sizeof line, file))
    {
        if (sscanf(line, " %15s%n", key, &at) != 1 || key[0] == '#')
            continue;
        double *dest[] = { &f.tc, &f.pc, &f.m, &f.omega, &f.glide, f.rho, f.cp, f.k, f.mu, f.tf, f.lim, f.clim };
        const char *keys[] = { "TC", "PC", "M", "OMEGA", "GLIDE", "RHO", "CP", "K", "MU", "TF", "LIM", "CLIM" };
        const int counts[] = { 1, 1, 1, 1, 1, 3, 3, 3, 3, 2, 8, 2 };
        for (int i = 0; i < 12; i++)
            if (strcmp(key, keys[i]) == 0)
                read_values(line + at, dest[i], counts[i]);
    }
    fclose(file);
    f.ok = 1;
    fluids[*lato][*indfl] = f;
    *gin = 1;
    *bngl = f.glide == 0;
    *ier = 0;
}

void INFOFLUIDO(int64_t *lato, int64_t *fl, float *v)
{
    fluid *f = find(*lato, *fl);
    if (!f) return;
    v[0] = (float)f->pc;
    v[1] = (float)f->tc;
    v[2] = (float)f->m;
    for (int i = 0; i < 8; i++)
        v[3 + i] = (float)f->lim[i];
}

void RPAR(int *fl, int *lato, int *gin, double *xmin, double *xmax, double *ymin, double *ymax)
{
    fluid *f = find(*lato, *fl);
    if (!f) return;
    xmin[0] = f->lim[0];
    xmax[0] = f->lim[1];
    xmin[1] = f->clim[0];
    xmax[1] = f->clim[1];
}

/* v1, v2 start at the caller's element 1: v1[10] is its V1(11) */
void REFR(int64_t *lato, int64_t *fl, double *v1, double *v2)
{
    fluid *f = find(*lato, *fl);
    if (!f) return;
    v2[13] = f->pc * exp(5.373 * (1 + f->omega) * (1 - f->tc / (v1[10] + 273.15)));
    v2[3] = v1[10] + v1[13];
    v2[4] = v1[10] - v1[14];
}

/* v1, v2 start at the caller's element 0: v1[10] temperature degC, v1[12] pressure kPa */
void NEWREFR(int64_t *lato, int64_t *fl, double *v1, double *v2)
{
    fluid *f = find(*lato, *fl);
    if (!f) return;
    v2[0] = poly(f->rho, v1[10]);
    v2[1] = poly(f->cp, v1[10]);
    v2[2] = poly(f->mu, v1[10]) * 1e7;
    v2[3] = poly(f->k, v1[10]);
}

void GLIDEP(int64_t *lato, int64_t *fl, float *press, float *glide)
{
    fluid *f = find(*lato, *fl);
    if (f) *glide = (float)f->glide;
}

/* concentration and pressure come again with PROPTHPHMXSH */
void FLUIDDATA(double *conc, double *press) { }

/* out: freezing point, density, cp, conductivity, viscosity, quality, error number */
void PROPTHPHMXSH(int *fl, int *lato, int *ig, double *t, double *quality, double *conc, double *press, double *out, int *ier, int *j)
{
    fluid *f = find(*lato, *fl);
    *ier = 0;
    *j = 0;
    if (!f) return;
    out[0] = f->tf[0] + f->tf[1] * *conc;
    if (*t < out[0] || *t >= tsat(*press * 1e5))
    {
        *ier = *t < out[0] ? 655 : 656;
        *j = *t < out[0] ? 1 : 2;
        out[6] = *ier;
        return;
    }
    out[1] = poly(f->rho, *t);
    out[2] = poly(f->cp, *t);
    out[3] = poly(f->k, *t);
    out[4] = poly(f->mu, *t);
    out[5] = 0;
    out[6] = 0;
}

void DammiTdewCond(int64_t *lato, int64_t *fl, double *vin, double *vout) { }

/* ---------- coil routines (plain stand-in: no coil engine) ---------- */

void INIZAPPLI(int32_t *indice) { }
void GLOBALDLL(int32_t *icode, double *vv1, double *vv2) { }
void TUBOCALC(char *filename, int len) { }
void GRIGLIADATI(double *dati) { }
void GRIGLIAPASSI(double *passi) { }
int64_t C06(double *v3, double *v4) { return 0; }
void DATISCAMBIO(double *vet) { }

void PARIAN(float *itipo, float *patu, float *de, float *spal, float *nalm, float *para, float *altba, float *lunba,
    float *porar, float *nran, float *densa, float *pa, float *pa1, float *spesg, float *ifatd, float *fa04, float *f8,
    float *ifaco, float *rap, float *altala) { }

void EBILTER(int64_t *ila, int64_t *iun, int64_t *itip, float *qf, float *g2, float *wp, float *tmin, float *tmout,
    float *tfif, float *tfout, float *calsp, float *casp2, float *tevap, float *tcond, float *dtsott, float *dtsurr,
    float *tsat, int64_t *nscambp, int64_t *ier, int64_t *j) { *ier = 0; }
