/* Stand-in for ecc.dll, the driver library of the ECC100 piezo controller, that GARVONO calls
 * through Declare Lib "ecc.dll" (ECC_Function.vb), built as libecc.so for Mono on Linux. It is a
 * plain simulated controller with the functions GARVONO calls: one connected device with three
 * axes, whose target, position, amplitude, frequency and output/move states are kept in memory.
 * - Positions are in nm. Each axis travels 5 mm either side of its reference mark; the ends are
 *   its end of travel (EOT).
 * - Nothing moves while the axis output is off.
 * - With the move (closed loop) enabled the axis reaches its target at once.
 * - A continuous move runs with time at frequency x step, one step being 1 nm per volt of
 *   amplitude (the defaults, 30 V at 1 kHz, make 30 um/s), until it is disabled or meets an end.
 * - A single step moves one step.
 * - Passing the reference mark makes the reference valid, with auto reset also setting the
 *   position there to 0; ECC_setReset sets the position to 0 and the reference to invalid.
 * Results are the driver's codes: 0 ok, 2 not connected, 6 invalid parameter. The device answers
 * to any device number, since GARVONO passes its own USB ID for it. */
#include <time.h>

#define NCB_Ok 0
#define NCB_NotConnected 2
#define NCB_InvalidParam 6
#define AXES 3
#define TRAVEL 5000000.0
#define HANDLE 1

typedef struct { int id; int locked; } EccInfo;

typedef struct {
    double place;   /* nm from the reference mark */
    double zero;    /* place that reads as position 0 */
    double since;   /* time of the last update, s */
    int target, amplitude, frequency, output, move, fwd, bkwd;
    int autoReset, refValid, refPos, eotOutputDeactive;
} Axis;

static EccInfo device = { 1, 0 };
static int connected;
static Axis axes[AXES] = {
    { 0, 0, 0, 0, 30000, 1000000 }, { 0, 0, 0, 0, 30000, 1000000 }, { 0, 0, 0, 0, 30000, 1000000 }
};

static double now(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

/* Moves the axis to place (within its travel), noting a pass over the reference mark. */
static void go(Axis *a, double place)
{
    if (place > TRAVEL) place = TRAVEL;
    if (place < -TRAVEL) place = -TRAVEL;
    if (place == a->place) return;
    if ((a->place <= 0 && place >= 0) || (a->place >= 0 && place <= 0)) {
        a->refValid = 1;
        if (a->autoReset) a->zero = 0;
        a->refPos = (int)(0 - a->zero);
    }
    a->place = place;
}

/* Brings the axis up to now: the continuous move since the last update, or the target. */
static void update(Axis *a)
{
    double t = now(), speed = a->frequency / 1000.0 * (a->amplitude / 1000.0);
    if (a->output && a->fwd != a->bkwd)
        go(a, a->place + (a->fwd ? 1 : -1) * speed * (t - a->since));
    else if (a->output && a->move)
        go(a, a->target + a->zero);
    a->since = t;
}

/* The axis for a call, brought up to now, or NULL with the error in *rc. */
static Axis *axis(int handle, int n, int *rc)
{
    *rc = !connected || handle != HANDLE ? NCB_NotConnected : n < 0 || n >= AXES ? NCB_InvalidParam : NCB_Ok;
    if (*rc) return 0;
    update(&axes[n]);
    return &axes[n];
}

/* A setting read (set 0) or written (set non-zero), then what writing it starts. */
#define CONTROL(name, field, after) \
    int name(int deviceHandle, int n, int *value, int set) \
    { \
        int rc; \
        Axis *a = axis(deviceHandle, n, &rc); \
        if (!a) return rc; \
        if (set) { a->field = *value; after; } else *value = a->field; \
        return NCB_Ok; \
    }

/* A status read. */
#define STATUS(name, expr) \
    int name(int deviceHandle, int n, int *value) \
    { \
        int rc; \
        Axis *a = axis(deviceHandle, n, &rc); \
        if (!a) return rc; \
        *value = (expr); \
        return NCB_Ok; \
    }

int ECC_Check(EccInfo **info)
{
    *info = &device;
    return 1;
}

int ECC_Connect(int deviceNo, int *deviceHandle)
{
    if (deviceNo < 0) return NCB_InvalidParam;
    connected = 1;
    *deviceHandle = HANDLE;
    for (int n = 0; n < AXES; n++) axes[n].since = now();
    return NCB_Ok;
}

int ECC_Close(int deviceHandle)
{
    if (!connected || deviceHandle != HANDLE) return NCB_NotConnected;
    connected = 0;
    return NCB_Ok;
}

CONTROL(ECC_controlOutput, output, )
CONTROL(ECC_controlAmplitude, amplitude, )
CONTROL(ECC_controlFrequency, frequency, )
CONTROL(ECC_controlMove, move, update(a))
CONTROL(ECC_controlTargetPosition, target, update(a))
CONTROL(ECC_controlContinousFwd, fwd, if (a->fwd) a->bkwd = 0)
CONTROL(ECC_controlContinousBkwd, bkwd, if (a->bkwd) a->fwd = 0)
CONTROL(ECC_controlAutoReset, autoReset, )
CONTROL(ECC_controlEotOutputDeactive, eotOutputDeactive, )

/* 0 still, 1 moving. */
STATUS(ECC_getStatusMoving, a->output && ((a->fwd && a->place < TRAVEL) || (a->bkwd && a->place > -TRAVEL)))
STATUS(ECC_getStatusEotFwd, a->place >= TRAVEL)
STATUS(ECC_getStatusEotBkwd, a->place <= -TRAVEL)
STATUS(ECC_getStatusReference, a->refValid)
STATUS(ECC_getReferencePosition, a->refPos)
STATUS(ECC_getPosition, (int)(a->place - a->zero))

int ECC_setReset(int deviceHandle, int n)
{
    int rc;
    Axis *a = axis(deviceHandle, n, &rc);
    if (!a) return rc;
    a->zero = a->place;
    a->refValid = 0;
    return NCB_Ok;
}

int ECC_setSingleStep(int deviceHandle, int n, int backward)
{
    int rc;
    Axis *a = axis(deviceHandle, n, &rc);
    if (!a) return rc;
    if (a->output) go(a, a->place + (backward ? -1 : 1) * (a->amplitude / 1000.0));
    return NCB_Ok;
}
