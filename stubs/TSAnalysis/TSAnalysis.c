/*
 * Stand-in for the native TSAnalysis.dll that src/TSLib.vb declares (the original library can't be
 * had). Built into libTSAnalysis.so beside WinRENTETEC.exe, where Mono finds DllImport("TSAnalysis.dll").
 * It computes the weighted wavelet Z-transform (Astron. J. 112, 1709) on the grid of times and
 * frequencies that setRENTETECParameters gives, and keeps inputs and results between calls.
 */
#include <math.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

static const double *inTimes, *inValues;  /* caller's arrays, valid only during setRENTETECParameters */
static double *times, *values;
static int64_t nData;
static double lowTime, highTime, timeStep, lowFreq, highFreq, freqStep, constant;
static int64_t nTimes, nFreqs;
static double *resTimes, *resFreqs, *resZ;
static double *maxTimes, *maxZ, *maxFreq, *maxPeriod, *maxAmp;

void cleanUpRENTETEC(void)
{
    double **all[] = {&times, &values, &resTimes, &resFreqs, &resZ, &maxTimes, &maxZ, &maxFreq, &maxPeriod, &maxAmp};
    for (size_t k = 0; k < sizeof all / sizeof all[0]; k++) {
        free(*all[k]);
        *all[k] = NULL;
    }
    nTimes = nFreqs = nData = 0;
}

void setRENTETECTimes(const double *t) { inTimes = t; }

void setRENTETECValues(const double *v) { inValues = v; }

void setRENTETECParameters(double lowT, double highT, double stepT, double lowF, double highF,
                           double stepF, double c, int64_t nbrOfDataPoints)
{
    cleanUpRENTETEC();
    lowTime = lowT; highTime = highT; timeStep = stepT;
    lowFreq = lowF; highFreq = highF; freqStep = stepF;
    constant = c;
    nData = nbrOfDataPoints > 0 ? nbrOfDataPoints : 0;
    times = malloc((nData ? nData : 1) * sizeof(double));
    values = malloc((nData ? nData : 1) * sizeof(double));
    if (nData && inTimes && inValues) {
        memcpy(times, inTimes, nData * sizeof(double));
        memcpy(values, inValues, nData * sizeof(double));
    } else {
        nData = 0;
    }
}

/* Number of grid points from low to high by step, high included within a little rounding. */
static int64_t steps(double low, double high, double step)
{
    if (step <= 0 || high < low) return high >= low ? 1 : 0;
    return (int64_t)floor((high - low) / step + 1e-9) + 1;
}

/* Solves the 3x3 system s y = b by Gaussian elimination; returns 0 when it is singular. */
static int solve3(double s[3][3], double b[3], double y[3])
{
    for (int col = 0; col < 3; col++) {
        int piv = col;
        for (int r = col + 1; r < 3; r++)
            if (fabs(s[r][col]) > fabs(s[piv][col])) piv = r;
        if (fabs(s[piv][col]) < 1e-12) return 0;
        for (int k = 0; k < 3; k++) { double t = s[col][k]; s[col][k] = s[piv][k]; s[piv][k] = t; }
        double t = b[col]; b[col] = b[piv]; b[piv] = t;
        for (int r = col + 1; r < 3; r++) {
            double f = s[r][col] / s[col][col];
            for (int k = col; k < 3; k++) s[r][k] -= f * s[col][k];
            b[r] -= f * b[col];
        }
    }
    for (int r = 2; r >= 0; r--) {
        double sum = b[r];
        for (int k = r + 1; k < 3; k++) sum -= s[r][k] * y[k];
        y[r] = sum / s[r][r];
    }
    return 1;
}

/* Z and amplitude of one cell (tau, f); both 0 when the system is singular. */
static void wwz(double tau, double f, double c, double *z, double *amp)
{
    double omega = 2 * M_PI * f;
    double sw = 0, sw2 = 0, s[3][3] = {{0}}, b[3] = {0}, xx = 0;
    *z = 0;
    *amp = 0;
    for (int64_t a = 0; a < nData; a++) {
        double dt = times[a] - tau;
        double w = exp(-c * omega * omega * dt * dt);
        double phi[3] = {1, cos(omega * dt), sin(omega * dt)};
        sw += w;
        sw2 += w * w;
        for (int k = 0; k < 3; k++) {
            for (int l = 0; l < 3; l++) s[k][l] += w * phi[k] * phi[l];
            b[k] += w * phi[k] * values[a];
        }
        xx += w * values[a] * values[a];
    }
    if (sw <= 0) return;
    for (int k = 0; k < 3; k++) {
        for (int l = 0; l < 3; l++) s[k][l] /= sw;
        b[k] /= sw;
    }
    xx /= sw;
    double sm[3][3], bm[3], y[3];
    memcpy(sm, s, sizeof sm);
    memcpy(bm, b, sizeof bm);
    if (!solve3(sm, bm, y)) return;
    /* <m|m> and <1|m> follow from S, since m is a combination of the basis functions. */
    double mm = 0, m1 = 0;
    for (int k = 0; k < 3; k++) {
        m1 += y[k] * s[0][k];
        for (int l = 0; l < 3; l++) mm += y[k] * y[l] * s[k][l];
    }
    double neff = sw * sw / sw2;
    double vx = xx - b[0] * b[0];
    double vy = mm - m1 * m1;
    if (vx - vy > 0) *z = (neff - 3) * vy / (2 * (vx - vy));
    *amp = sqrt(y[1] * y[1] + y[2] * y[2]);
}

int RENTETECRun(void)
{
    double c = constant != 0 ? constant : 1 / (8 * M_PI * M_PI);
    nTimes = steps(lowTime, highTime, timeStep);
    nFreqs = steps(lowFreq, highFreq, freqStep);
    int64_t n = nTimes * nFreqs;
    resTimes = malloc((n ? n : 1) * sizeof(double));
    resFreqs = malloc((n ? n : 1) * sizeof(double));
    resZ = malloc((n ? n : 1) * sizeof(double));
    double **perTime[] = {&maxTimes, &maxZ, &maxFreq, &maxPeriod, &maxAmp};
    for (int k = 0; k < 5; k++) *perTime[k] = calloc(nTimes ? nTimes : 1, sizeof(double));
    for (int64_t i = 0; i < nTimes; i++) {
        double tau = lowTime + i * timeStep;
        int64_t best = -1;
        double bestAmp = 0;
        for (int64_t j = 0; j < nFreqs; j++) {
            double f = lowFreq + j * freqStep, z, amp;
            wwz(tau, f, c, &z, &amp);
            resTimes[i * nFreqs + j] = tau;
            resFreqs[i * nFreqs + j] = f;
            resZ[i * nFreqs + j] = z;
            if (best < 0 || z > resZ[i * nFreqs + best]) { best = j; bestAmp = amp; }
        }
        maxTimes[i] = tau;
        if (best >= 0) {
            double f = lowFreq + best * freqStep;
            maxZ[i] = resZ[i * nFreqs + best];
            maxFreq[i] = f;
            maxPeriod[i] = f != 0 ? 1 / f : 0;
            maxAmp[i] = bestAmp;
        }
    }
    return 0;
}

void getRENTETECResultDimensions(int64_t *timeSteps, int64_t *freqSteps, int64_t *resDimension)
{
    *timeSteps = nTimes;
    *freqSteps = nFreqs;
    *resDimension = nTimes * nFreqs;
}

static int copyOut(double *dest, const double *src, int64_t n)
{
    if (!src) return 0;
    memcpy(dest, src, n * sizeof(double));
    return (int)n;
}

int getRENTETECResultTimes(double *t) { return copyOut(t, resTimes, nTimes * nFreqs); }
int getRENTETECResultFreqs(double *f) { return copyOut(f, resFreqs, nTimes * nFreqs); }
int getRENTETECValues(double *z) { return copyOut(z, resZ, nTimes * nFreqs); }
int getMaxTimesResult(double *t) { return copyOut(t, maxTimes, nTimes); }
int getMaxRENTETECResult(double *z) { return copyOut(z, maxZ, nTimes); }
int getMaxPeriodResult(double *p) { return copyOut(p, maxPeriod, nTimes); }
int getMaxFrequencyResult(double *f) { return copyOut(f, maxFreq, nTimes); }
int getMaxAmplitudeResult(double *a) { return copyOut(a, maxAmp, nTimes); }
