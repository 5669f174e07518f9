/*
 * Stand-in for the native realtime engine behind Rowpro.Realtime.Interop: the display
 * mediator, sessions and their segments, the PM ergometers and their device manager, the PM3
 * smart-card reader, the race client's memory block and the OpenGL/Win32 calls of the rower
 * preview. It holds the entry points the wrappers' [DllImport]s name (librowprort.so).
 *
 * Ergometers: RP_ERG_STROKES names one stroke file per PM (several separated by ':'). Each file
 * is plain text: '#' lines may carry "key=value" pairs separated by ';' (label, serial,
 * hardware, firmware, screen: the PM's identity), every other line is one stroke
 * "time_s,distance_m,stroke_rate,watts,heart_rate", time and distance counted from the start of
 * the file. A session plays its PMs' files back from their start, in real time multiplied by
 * RP_ERG_SPEED (default 1). No file, no PM.
 * Smart card: RP_CARD_IMAGE names the card image file the reader reads and writes; unset, no
 * reader is found.
 * Online race: a session whose first segment is an internet race shows the start form and waits
 * for the race client (RaceClientM over the race server stand-in) to start it; the client reads the
 * local boat's progress, places the other boats and ends the session.
 *
 * Native blocks sit below 2 GB (one MAP_32BIT arena), because the wrappers keep pointers in
 * 32-bit ints. Managed code runs what the engine produces (commands to execute, observers to
 * notify, enumerated ergs) by draining Engine_NextEvent after MediatorProcessCommands, which is
 * where the engine does its work; the engine's delivery (Module.StartDelivery) does both every
 * 20 ms on the UI thread.
 */
#define _GNU_SOURCE
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <time.h>

#define EXPORT __attribute__((visibility("default")))
typedef uint32_t u32;

/* ---------------------------------------------------------------- memory below 2 GB */

#define ARENA_SIZE (256u << 20)
static unsigned char *arena, *arena_top;
static void *free_lists[32];

static int size_class(u32 n)
{
    int c = 4;
    while ((1u << c) < n + 16) c++;
    return c;
}

EXPORT void *new(u32 n)
{
    if (!arena) {
        arena = mmap(NULL, ARENA_SIZE, PROT_READ | PROT_WRITE,
                     MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT | MAP_NORESERVE, -1, 0);
        if (arena == MAP_FAILED) { arena = NULL; return NULL; }
        arena_top = arena;
    }
    int c = size_class(n);
    unsigned char *block = free_lists[c];
    if (block) {
        free_lists[c] = *(void **)(block + 16);
    } else {
        if (arena_top + (1u << c) > arena + ARENA_SIZE) return NULL;
        block = arena_top;
        arena_top += 1u << c;
    }
    *(int *)block = c;
    memset(block + 16, 0, (1u << c) - 16);
    return block + 16;
}

EXPORT void delete(void *p)
{
    if (!p) return;
    unsigned char *block = (unsigned char *)p - 16;
    int c = *(int *)block;
    *(void **)p = free_lists[c];
    free_lists[c] = block;
}

EXPORT void *NewArray(u32 n) { return new(n); }
EXPORT void *AllocateBlock(u32 n) { return new(n); }

static char *dup_text(const char *s)
{
    if (!s) return NULL;
    char *copy = new((u32)strlen(s) + 1);
    strcpy(copy, s);
    return copy;
}

/* 32-bit pointer slots, as the wrappers read them */
static void put32(void *at, const void *p) { *(u32 *)at = (u32)(uintptr_t)p; }
static void *get32(const void *at) { return (void *)(uintptr_t)*(const u32 *)at; }

/* ---------------------------------------------------------------- events for managed code */

enum { EV_COMMAND = 1, EV_OBSERVER = 2, EV_DEVICE = 3, EV_MEDIATOR = 4, EV_STARTFORM = 5 };
enum { CB_SESSION_SETUP, CB_CONTROL_CENTRE, CB_COACHING_CLINIC, CB_DISPLAY_CLOSED, CB_HELP,
       CB_ADJUST_FPS, CB_ERROR, CB_SETUP_FINISHED };

typedef struct { int kind; u32 handle; int number; char text1[40]; char text2[24]; } event_t;
static event_t events[256];
static int ev_head, ev_count;

static void post(int kind, u32 handle, int number, const char *t1, const char *t2)
{
    if (ev_count == 256) return;
    event_t *e = &events[(ev_head + ev_count++) % 256];
    memset(e, 0, sizeof *e);
    e->kind = kind; e->handle = handle; e->number = number;
    if (t1) snprintf(e->text1, sizeof e->text1, "%.39s", t1);
    if (t2) snprintf(e->text2, sizeof e->text2, "%.23s", t2);
}

EXPORT int Engine_NextEvent(event_t *out)
{
    if (!ev_count) return 0;
    *out = events[ev_head];
    ev_head = (ev_head + 1) % 256;
    ev_count--;
    return 1;
}

/* ---------------------------------------------------------------- observers */

/* Observer block (managed, 8 bytes): +4 the GC handle of its callback. */
typedef struct { void *observers[16]; int count; } observable_t;
static observable_t *observables[32];

EXPORT void *GetObservable(int id)
{
    if (id < 0 || id >= 32) return NULL;
    if (!observables[id]) observables[id] = new(sizeof(observable_t));
    return observables[id];
}

EXPORT void Observable_Attach(observable_t *subject, void *observer)
{
    if (subject && observer && subject->count < 16) subject->observers[subject->count++] = observer;
}

static void notify(observable_t *subject)
{
    for (int i = 0; subject && i < subject->count; i++)
        post(EV_OBSERVER, (u32)(uintptr_t)subject->observers[i], 0, NULL, NULL);
}

EXPORT void *ConstructObserver(void *p) { if (p) memset(p, 0, 8); return p; }

static void detach_all(void *observer);
static void cards_tick(void);
EXPORT void DestroyObserver(void *observer) { detach_all(observer); }

/* ---------------------------------------------------------------- the ergometers (PMs) */

typedef struct { double t, d; int spm; double watts; int hr; } stroke_t;
typedef struct {
    char label[16], serial[40], hardware[40], firmware[40], screen[40];
    stroke_t *strokes; int count;
    int number;          /* erg number the device manager gave it, 0 = none */
} pm_t;

static pm_t pms[16];
static int pm_count, pms_loaded;
static char error_message[256], error_place[300];
static int error_pending;
static double speed = 1.0;

static void engine_error(const char *message, const char *file, int line)
{
    snprintf(error_message, sizeof error_message, "%s", message);
    snprintf(error_place, sizeof error_place, "%s:%d", file, line);
    error_pending = 1;
}

static void header_pair(pm_t *pm, char *pair)
{
    char *eq = strchr(pair, '=');
    if (!eq) return;
    *eq = 0;
    char *key = pair, *value = eq + 1;
    while (*key == ' ' || *key == '#') key++;
    for (char *e = key + strlen(key); e > key && e[-1] == ' '; ) *--e = 0;
    while (*value == ' ') value++;
    for (char *e = value + strlen(value); e > value && (e[-1] == ' ' || e[-1] == '\n' || e[-1] == '\r'); ) *--e = 0;
    char *field = !strcmp(key, "label") ? pm->label : !strcmp(key, "serial") ? pm->serial
                : !strcmp(key, "hardware") ? pm->hardware : !strcmp(key, "firmware") ? pm->firmware
                : !strcmp(key, "screen") ? pm->screen : NULL;
    if (field) snprintf(field, !strcmp(key, "label") ? 16 : 40, "%s", value);
}

static void load_pm(const char *path)
{
    FILE *f = fopen(path, "r");
    if (!f || pm_count == 16) { if (f) fclose(f); return; }
    pm_t *pm = &pms[pm_count];
    memset(pm, 0, sizeof *pm);
    strcpy(pm->label, "PM3");
    const char *base = strrchr(path, '/');
    snprintf(pm->serial, sizeof pm->serial, "%s", base ? base + 1 : path);
    char *dot = strrchr(pm->serial, '.');
    if (dot) *dot = 0;
    char line[512];
    int capacity = 0, lineNo = 0;
    while (fgets(line, sizeof line, f)) {
        lineNo++;
        if (line[0] == '#') {
            char *save;
            for (char *pair = strtok_r(line + 1, ";", &save); pair; pair = strtok_r(NULL, ";", &save)) header_pair(pm, pair);
            continue;
        }
        char *p = line;
        while (*p == ' ' || *p == '\t') p++;
        if (*p == '\n' || *p == '\r' || *p == 0) continue;
        stroke_t s;
        if (sscanf(p, "%lf,%lf,%d,%lf,%d", &s.t, &s.d, &s.spm, &s.watts, &s.hr) != 5) {
            engine_error("stroke file: a line is not time,distance,stroke rate,watts,heart rate", path, lineNo);
            continue;
        }
        if (pm->count == capacity) {
            capacity = capacity ? capacity * 2 : 256;
            pm->strokes = realloc(pm->strokes, capacity * sizeof(stroke_t));
        }
        pm->strokes[pm->count++] = s;
    }
    fclose(f);
    pm_count++;
}

/* (Re)reads the PMs when the setting that names their files has changed. */
static int pms_reloaded;
static void load_pms(void)
{
    static char loaded_list[4096];
    const char *sp = getenv("RP_ERG_SPEED");
    speed = sp && atof(sp) > 0.01 ? atof(sp) : 1.0;
    const char *list = getenv("RP_ERG_STROKES");
    if (!list) list = "";
    if (pms_loaded && !strcmp(list, loaded_list)) return;
    pms_loaded = 1;
    pms_reloaded = 1;
    snprintf(loaded_list, sizeof loaded_list, "%s", list);
    for (int i = 0; i < pm_count; i++) free(pms[i].strokes);
    pm_count = 0;
    char *copy = strdup(list), *save;
    for (char *path = strtok_r(copy, ":", &save); path; path = strtok_r(NULL, ":", &save)) load_pm(path);
    free(copy);
}

/* The PM an erg number stands for: 0 is the erg of a single-erg session (the first PM). */
static pm_t *pm_for(int ergNo)
{
    load_pms();
    if (ergNo == 0) return pm_count ? &pms[0] : NULL;
    for (int i = 0; i < pm_count; i++) if (pms[i].number == ergNo) return &pms[i];
    return NULL;
}

static double pace_of(double watts) { return watts > 0 ? cbrt(2.8 / watts) : 0; } /* s per m */
static double calph_of(double watts) { return watts * 3.4416 + 300.0; }

/* ---------------------------------------------------------------- device manager */

typedef struct { int suppressed, enumerating; } devmgr_t;
static devmgr_t *devmgr;

EXPORT void *DeviceManager_Instance(void)
{
    if (!devmgr) devmgr = new(sizeof(devmgr_t));
    load_pms();
    return devmgr;
}

EXPORT unsigned char IsErgDataSuppressed(devmgr_t *m) { return m && m->suppressed; }
EXPORT void DeviceManager_SuppressErgData(devmgr_t *m, int on) { if (m) m->suppressed = on; }

EXPORT unsigned char DeviceManager_SetErgNumber(devmgr_t *m, const char *serial, int ergNo)
{
    load_pms();
    for (int i = 0; serial && i < pm_count; i++)
        if (!strcmp(pms[i].serial, serial)) { pms[i].number = ergNo; return 1; }
    return 0;
}

EXPORT void DeviceManager_SetErgToDefault(devmgr_t *m, int ergNo)
{
    for (int i = 0; i < pm_count; i++) if (pms[i].number == ergNo) pms[i].number = 0;
}

EXPORT const char *DeviceManager_GetPMLabel(devmgr_t *m, int ergNo)
{
    pm_t *pm = pm_for(ergNo);
    return pm ? pm->label : "";
}

EXPORT const char *DeviceManager_GetFirmwareVersion(devmgr_t *m, int ergNo)
{
    pm_t *pm = pm_for(ergNo);
    return pm ? pm->firmware : "";
}

/* Numbers the PMs 1, 2, ... in file order; each is reported as it is numbered. */
EXPORT void DeviceManager_StartEnumeration(devmgr_t *m)
{
    load_pms();
    if (m) m->enumerating = 1;
    for (int i = 0; i < pm_count; i++) {
        pms[i].number = i + 1;
        post(EV_DEVICE, 0, i + 1, pms[i].serial, pms[i].label);
    }
}

EXPORT void DeviceManager_FinishEnumeration(devmgr_t *m) { if (m) m->enumerating = 0; }

/* ---------------------------------------------------------------- models, profiles, graphics */

enum { MM_NONE, MM_LIVE, MM_PACEBOAT, MM_PACESETTER, MM_PEER, MM_COACH, MM_STROKE };
typedef struct { double pace, duty, distance, time; int spm; } paceSplit_t;
typedef struct {
    int kind; double duty;
    int ergs[8], ergCount, boatId;       /* live */
    paceSplit_t splits[32]; int splitCount; /* pace boat */
    void *strokeVector;                  /* stroke playback: vector<SingleStroke> */
    int peerId, peerSplit;
} model_t;

/* The managed wrappers allocate a small block and construct in place: the object itself
 * lives in the engine's heap, its address in the block's first 8 bytes. */
#define OBJ(type, block) ((block) ? *(type **)(block) : (type *)NULL)
static void *attach(void *block, size_t size) { if (block) *(void **)block = calloc(1, size); return block; }

static void *model(void *block, int kind)
{
    attach(block, sizeof(model_t));
    if (block) { OBJ(model_t, block)->kind = kind; OBJ(model_t, block)->duty = 0.4; }
    return block;
}
EXPORT void *ConstructLive(void *p, void *predictor) { return model(p, MM_LIVE); }
EXPORT void *ConstructPaceBoat(void *p, void *list) { return model(p, MM_PACEBOAT); }
EXPORT void *ConstructPaceSetter(void *p, double duty) { model(p, MM_PACESETTER); if (p) OBJ(model_t, p)->duty = duty; return p; }
EXPORT void *ConstructPeer(void *p, int id, int split) { model(p, MM_PEER); if (p) { OBJ(model_t, p)->peerId = id; OBJ(model_t, p)->peerSplit = split; } return p; }
EXPORT void *ConstructCoachBoat(void *p) { return model(p, MM_COACH); }
EXPORT void *ConstructStroke(void *p, void *vector) { model(p, MM_STROKE); if (p) OBJ(model_t, p)->strokeVector = vector; return p; }
EXPORT void Live_AddErg(void *p, int ergNo) { model_t *m = OBJ(model_t, p); if (m && m->ergCount < 8) m->ergs[m->ergCount++] = ergNo; }
EXPORT void Live_SetBoat(void *p, int boatId) { model_t *m = OBJ(model_t, p); if (m) m->boatId = boatId; }
EXPORT void MovementModel_SetDutyCycle(void *p, double duty) { model_t *m = OBJ(model_t, p); if (m) m->duty = duty; }
EXPORT void PaceBoat_AddSplit(void *p, double pace, int spm, double duty, double distance, double time)
{
    model_t *m = OBJ(model_t, p);
    if (m && m->splitCount < 32) m->splits[m->splitCount++] = (paceSplit_t){ pace, duty, distance, time, spm };
}

typedef struct {
    char *texts[6];      /* name, rower model, rower skin, boat skin, oar skin, oarlock skin */
    void *model;         /* the model's block */
    int lane;
    char *computer; int location, player, ergIndex;
} profile_t;

EXPORT void *ConstructPlayerProfile(void *p, const char *name, void *mm, const char *rowerModel,
                                    const char *rowerSkin, const char *boatSkin, const char *oarSkin,
                                    const char *oarlockSkin)
{
    attach(p, sizeof(profile_t));
    profile_t *pr = OBJ(profile_t, p);
    if (!pr) return p;
    const char *t[6] = { name, rowerModel, rowerSkin, boatSkin, oarSkin, oarlockSkin };
    for (int i = 0; i < 6; i++) pr->texts[i] = t[i] ? strdup(t[i]) : NULL;
    pr->model = mm;
    return p;
}
EXPORT void *GetMovementModel(void *p) { profile_t *pr = OBJ(profile_t, p); return pr ? pr->model : NULL; }
EXPORT void InitializePlayerProfile(void *p, const char *computer, int location, int player, int ergIndex)
{
    profile_t *pr = OBJ(profile_t, p);
    if (!pr) return;
    free(pr->computer);
    pr->computer = computer ? strdup(computer) : NULL;
    pr->location = location; pr->player = player; pr->ergIndex = ergIndex;
}
EXPORT void PlayerProfile_SetLane(void *p, int lane) { profile_t *pr = OBJ(profile_t, p); if (pr) pr->lane = lane; }

/* 0-5 the texts, 6 the lane; returned text stays until the next call */
EXPORT const char *PlayerProfile_GetText(void *p, int which)
{
    static char lane[16];
    profile_t *pr = OBJ(profile_t, p);
    if (!pr) return NULL;
    if (which == 6) { snprintf(lane, sizeof lane, "%d", pr->lane); return lane; }
    return which >= 0 && which < 6 ? pr->texts[which] : NULL;
}

enum { G_2D = 1, G_3D, G_CONCONI };
typedef struct { int kind, internet, hrMode; void *lanes[17]; void *course, *director; } graphic_t;
static void *graphic(void *p, int kind) { attach(p, sizeof(graphic_t)); if (p) OBJ(graphic_t, p)->kind = kind; return p; }
EXPORT void *ConstructC2DPaneManager(void *p, int internet) { graphic(p, G_2D); if (p) OBJ(graphic_t, p)->internet = internet; return p; }
EXPORT void *ConstructC3DPaneManager(void *p) { return graphic(p, G_3D); }
EXPORT void *ConstructConconiPaneManager(void *p) { return graphic(p, G_CONCONI); }

EXPORT void Graphic_ClearField(void *p) { graphic_t *g = OBJ(graphic_t, p); if (g) memset(g->lanes, 0, sizeof g->lanes); }

/* lane > 0: that lane; lane <= 0: the rower's own lane, else position -lane */
EXPORT void Graphic_AddRower(void *p, int lane, void *profile)
{
    graphic_t *g = OBJ(graphic_t, p);
    profile_t *pr = OBJ(profile_t, profile);
    if (!g || !pr) return;
    if (lane <= 0) lane = pr->lane > 0 ? pr->lane : -lane;
    if (lane >= 1 && lane <= 16) g->lanes[lane] = profile;
}
EXPORT void Graphic_RemoveRower(void *p, int lane) { graphic_t *g = OBJ(graphic_t, p); if (g && lane >= 1 && lane <= 16) g->lanes[lane] = NULL; }
EXPORT void Graphic_SetHeartRateDisplayMode(void *p, int mode) { graphic_t *g = OBJ(graphic_t, p); if (g) g->hrMode = mode; }
EXPORT void Graphic_SetScene(void *p, void *course, void *director) { graphic_t *g = OBJ(graphic_t, p); if (g) { g->course = course; g->director = director; } }

/* Courses and directors: what the display would draw; kept, not drawn. */
typedef struct { char *texts[3]; double values[3]; int lanes; void *director; } course_t;
static void *course(void *p) { return attach(p, sizeof(course_t)); }
EXPORT void *ConstructBlockManagerCourseProfile(void *p) { return course(p); }
EXPORT void *ConstructMinimalCourseProfile(void *p) { return course(p); }
EXPORT void *ConstructCoachCourseProfile(void *p) { return course(p); }
static void course_text(void *p, int i, const char *t) { course_t *c = OBJ(course_t, p); if (c) { free(c->texts[i]); c->texts[i] = t ? strdup(t) : NULL; } }
static void course_value(void *p, int i, double v) { course_t *c = OBJ(course_t, p); if (c) c->values[i] = v; }
EXPORT void SetCourseProfileText(void *p, const char *t) { course_text(p, 0, t); }
EXPORT void SetCourseProfileValue(void *p, double v) { course_value(p, 0, v); }
EXPORT void SetCourseProfileText2(void *p, const char *t) { course_text(p, 1, t); }
EXPORT void SetCourseProfileValue2(void *p, double v) { course_value(p, 1, v); }
EXPORT void SetCourseProfileText3(void *p, const char *t) { course_text(p, 2, t); }
EXPORT void SetCourseProfileValue3(void *p, double v) { course_value(p, 2, v); }
EXPORT void SetCourseProfileIndex(void *p, int lanes) { course_t *c = OBJ(course_t, p); if (c) c->lanes = lanes; }
EXPORT void SetMinimalProfileText(void *p, const char *t) { course_text(p, 0, t); }
EXPORT void SetMinimalProfileValue(void *p, double v) { course_value(p, 0, v); }
EXPORT void SetMinimalProfileText2(void *p, const char *t) { course_text(p, 1, t); }
EXPORT void SetMinimalProfileValue2(void *p, double v) { course_value(p, 1, v); }
EXPORT void SetMinimalProfileText3(void *p, const char *t) { course_text(p, 2, t); }
EXPORT void SetMinimalProfileValue3(void *p, double v) { course_value(p, 2, v); }
EXPORT void SetMinimalProfileIndex(void *p, int lanes) { course_t *c = OBJ(course_t, p); if (c) c->lanes = lanes; }
EXPORT void AttachCourseProfile(void *p, void *director) { course_t *c = OBJ(course_t, p); if (c) c->director = director; }

typedef struct { int kind, internet; } director_t;
static void *director(void *p, int kind, int internet)
{
    attach(p, sizeof(director_t));
    if (p) { OBJ(director_t, p)->kind = kind; OBJ(director_t, p)->internet = internet; }
    return p;
}
EXPORT void *ConstructDirectorAerial(void *p, int internet) { return director(p, 1, internet); }
EXPORT void *ConstructDirectorCoach(void *p) { return director(p, 2, 0); }
EXPORT void *ConstructDirectorOarsman(void *p) { return director(p, 4, 0); }
EXPORT void *ConstructDirectorInternetAerial(void *p, int internet) { return director(p, 5, internet); }
EXPORT void *ConstructDirectorBroadcast(void *p, int internet) { return director(p, 6, internet); }

/* ---------------------------------------------------------------- results blocks */

/* The layout SingleSplit (72 bytes) and SingleStroke (64 bytes) have in the wrappers. */
typedef struct { int64_t startTime, time; double distance, pace, watts, calph, calories; int32_t strokeRate, heartRate; double dutyCycle; } split_t;
typedef struct { int64_t time; double distance, pace, watts, calph, calories; int32_t strokeRate, heartRate; double dutyCycle; } sstroke_t;
/* vector: allocator at +0, first/last/end as 32-bit pointers at +4/+8/+12 */
typedef struct { u32 alloc, first, last, end; } vec_t;
typedef struct { split_t totals; vec_t splits; vec_t strokes; } results_t;

static void vec_push(vec_t *v, const void *item, u32 size)
{
    u32 used = v->last - v->first, cap = v->end - v->first;
    if (used + size > cap) {
        u32 ncap = cap ? cap * 2 : size * 64;
        void *mem = new(ncap);
        if (!mem) return;
        if (used) memcpy(mem, get32(&v->first), used);
        if (v->first) delete(get32(&v->first));
        put32(&v->first, mem);
        v->last = v->first + used;
        v->end = v->first + ncap;
    }
    memcpy((char *)(uintptr_t)v->last, item, size);
    v->last += size;
}


/* ---------------------------------------------------------------- sessions and segments */

enum { S_NOTSTARTED, S_RUNNING, S_ABORTED, S_FINISHED, S_SHUTDOWN, S_ERROR };
enum { SEG_DIST, SEG_TIME, SEG_OPEN };
enum { K_WORKOUT, K_RACE, K_REST, K_PLAYBACK, K_INTERNET, K_COUNTUP, K_COACH, K_CONCONI, K_RACEWARMUP };

typedef struct {                 /* what one erg has rowed in a segment */
    int ergNo;
    results_t *r;
    double splitT0, splitD0;     /* segment-relative start of the open split */
    int splitStrokes; double splitWatts, splitHr, splitSpm, splitCal;
    int strokes; double sumWatts, sumHr, sumSpm;
    int64_t wallStart;
} ergres_t;

typedef struct session session_t;
typedef struct {
    int kind, measure;
    session_t *session;
    double length, split, countdown, level;
    int intervalNo, color, isFirst, index;
    char name[64];
    double paceLo, paceHi, srLo, srHi, hrLo, hrHi;
    ergres_t res[16]; int resCount;
} segment_t;

typedef struct {                 /* one erg's progress through the session */
    int ergNo; pm_t *pm;
    int next;                    /* next stroke of the file */
    int seg;                     /* current segment */
    double segT0, segD0;         /* session time/distance at which it began */
    double t, d; int spm, hr; double watts;
    int done;
} ergrun_t;

struct session {
    int status, id, countdown, maxHr;
    char *title, *startMessage, *finishMessage;
    u32 finishedCmd, abortedCmd;
    void *graphic;
    segment_t *segs[64]; int segCount;
    ergrun_t runs[16]; int runCount;
    double t0;                   /* engine time at start */
    double now;                  /* session time of the last tick (s) */
    int rowingStarted;
    int held;                    /* online race: waits for the race client's start */
};

static session_t *current;

static int64_t filetime_now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_REALTIME, &ts);
    return ((int64_t)ts.tv_sec + 11644473600LL) * 10000000LL + ts.tv_nsec / 100;
}

EXPORT void *ConstructRowSession(void *p) { return attach(p, sizeof(session_t)); }

static void set_text(char **field, const char *text) { free(*field); *field = text ? strdup(text) : NULL; }
EXPORT void RowSession_SetTitle(void *p, const char *t) { session_t *s = OBJ(session_t, p); if (s) set_text(&s->title, t); }
EXPORT void RowSession_SetStartMessage(void *p, const char *t) { session_t *s = OBJ(session_t, p); if (s) set_text(&s->startMessage, t); }
EXPORT void RowSession_SetFinishMessage(void *p, const char *t) { session_t *s = OBJ(session_t, p); if (s) set_text(&s->finishMessage, t); }
EXPORT void RowSession_SetSessionID(void *p, int id) { session_t *s = OBJ(session_t, p); if (s) s->id = id; }
EXPORT int RowSession_GetSessionID(void *p) { session_t *s = OBJ(session_t, p); return s ? s->id : 0; }
EXPORT void RowSession_SetFinishedCallback(void *p, void *h) { session_t *s = OBJ(session_t, p); if (s) s->finishedCmd = (u32)(uintptr_t)h; }
EXPORT void RowSession_SetAbortedCallback(void *p, void *h) { session_t *s = OBJ(session_t, p); if (s) s->abortedCmd = (u32)(uintptr_t)h; }
EXPORT void RowSession_SetGraphic(void *p, void *g) { session_t *s = OBJ(session_t, p); if (s) s->graphic = g; }
EXPORT void RowSession_ClearPlaylist(void *p) { session_t *s = OBJ(session_t, p); if (s) s->segCount = 0; }
EXPORT void RowSession_SetStartCountDown(void *p, int seconds) { session_t *s = OBJ(session_t, p); if (s) s->countdown = seconds; }
EXPORT void RowSession_SetMaxHeartRate(void *p, int hr) { session_t *s = OBJ(session_t, p); if (s) s->maxHr = hr; }
EXPORT void RowSession_AddSegment(void *p, void *seg)
{
    session_t *s = OBJ(session_t, p);
    segment_t *g = OBJ(segment_t, seg);
    if (s && g && s->segCount < 64) s->segs[s->segCount++] = g;
}
EXPORT int SessionQuery1(void *p) { session_t *s = OBJ(session_t, p); return s && s->status == S_RUNNING; }
EXPORT int SessionQuery2(void *p) { session_t *s = OBJ(session_t, p); return s ? s->status : 0; }

static void *segment(void *p, void *sessionBlock, const double *target, int kind, int measure, double length, double split)
{
    attach(p, sizeof(segment_t));
    segment_t *g = OBJ(segment_t, p);
    if (!g) return p;
    g->kind = kind; g->measure = measure; g->length = length; g->split = split;
    g->session = OBJ(session_t, sessionBlock);
    if (target) {
        g->paceLo = target[0]; g->paceHi = target[1]; g->srLo = target[2];
        g->srHi = target[3]; g->hrLo = target[4]; g->hrHi = target[5];
    }
    return p;
}
EXPORT void *ConstructDistanceWorkoutSegment(void *p, void *s, double *t, double len, double split) { return segment(p, s, t, K_WORKOUT, SEG_DIST, len, split); }
EXPORT void *ConstructTimeWorkoutSegment(void *p, void *s, double *t, double len, double split) { return segment(p, s, t, K_WORKOUT, SEG_TIME, len, split); }
EXPORT void *ConstructDistanceRaceSegment(void *p, void *s, double *t, double len, double split, double cd) { segment(p, s, t, K_RACE, SEG_DIST, len, split); if (p) OBJ(segment_t, p)->countdown = cd; return p; }
EXPORT void *ConstructTimeRaceSegment(void *p, void *s, double *t, double len, double split, double cd) { segment(p, s, t, K_RACE, SEG_TIME, len, split); if (p) OBJ(segment_t, p)->countdown = cd; return p; }
EXPORT void *ConstructDistanceRestSegment(void *p, void *s, double *t, double len, int n) { segment(p, s, t, K_REST, SEG_DIST, len, 0); if (p) OBJ(segment_t, p)->intervalNo = n; return p; }
EXPORT void *ConstructTimeRestSegment(void *p, void *s, double *t, double len, int n) { segment(p, s, t, K_REST, SEG_TIME, len, 0); if (p) OBJ(segment_t, p)->intervalNo = n; return p; }
EXPORT void *ConstructDistancePlaybackSegment(void *p, void *s, double *t, double len, double split) { return segment(p, s, t, K_PLAYBACK, SEG_DIST, len, split); }
EXPORT void *ConstructTimePlaybackSegment(void *p, void *s, double *t, double len, double split) { return segment(p, s, t, K_PLAYBACK, SEG_TIME, len, split); }
static void *internet_segment(void *p, void *s, double *t, int measure, double len, double split, int first, int index, const char *name)
{
    segment(p, s, t, K_INTERNET, measure, len, split);
    segment_t *g = OBJ(segment_t, p);
    if (g) { g->isFirst = first; g->index = index; snprintf(g->name, sizeof g->name, "%s", name ? name : ""); }
    return p;
}
EXPORT void *ConstructDistanceInternetRaceSegment(void *p, void *s, double *t, double len, double split, int first, int index, double display, const char *name) { return internet_segment(p, s, t, SEG_DIST, len, split, first, index, name); }
EXPORT void *ConstructTimeInternetRaceSegment(void *p, void *s, double *t, double len, double split, int first, int index, double display, const char *name) { return internet_segment(p, s, t, SEG_TIME, len, split, first, index, name); }
EXPORT void *ConstructCountUpSegment(void *p, void *s, double *t, double split) { return segment(p, s, t, K_COUNTUP, SEG_OPEN, 0, split); }
EXPORT void *ConstructCoachSegment(void *p, void *s, double *t) { return segment(p, s, t, K_COACH, SEG_OPEN, 0, 0); }
/* one Conconi step: level (the step's stroke rate), over a distance, split as given */
EXPORT void *ConstructConconiWorkoutSegment(void *p, void *s, double level, double len, double split)
{
    segment(p, s, NULL, K_CONCONI, SEG_DIST, len, split);
    if (p) OBJ(segment_t, p)->level = level;
    return p;
}
EXPORT void *ConstructRaceWarmUpSegment(void *p, void *s, double *t, const char *name, double split)
{
    segment(p, s, t, K_RACEWARMUP, SEG_OPEN, 0, split);
    if (p) snprintf(OBJ(segment_t, p)->name, sizeof OBJ(segment_t, p)->name, "%s", name ? name : "");
    return p;
}
EXPORT void Segment_SetColor(void *p, int argb) { segment_t *g = OBJ(segment_t, p); if (g) g->color = argb; }

static ergres_t *erg_results(segment_t *g, int ergNo, int create)
{
    for (int i = 0; i < g->resCount; i++) if (g->res[i].ergNo == ergNo) return &g->res[i];
    if (!create || g->resCount == 16) return NULL;
    ergres_t *e = &g->res[g->resCount++];
    memset(e, 0, sizeof *e);
    e->ergNo = ergNo;
    e->r = new(sizeof(results_t));
    return e;
}

EXPORT void *Segment_GetResults(void *p, int ergNo)
{
    segment_t *g = OBJ(segment_t, p);
    ergres_t *e = g ? erg_results(g, ergNo, 0) : NULL;
    return e ? e->r : NULL;
}

/* the boat in a lane: the results of the (first) erg that drives it */
EXPORT void *Segment_GetBoatResults(void *p, int lane)
{
    segment_t *g = OBJ(segment_t, p);
    if (!g || !g->session || !g->session->graphic || lane < 1 || lane > 16) return NULL;
    profile_t *pr = OBJ(profile_t, OBJ(graphic_t, g->session->graphic)->lanes[lane]);
    model_t *m = pr ? OBJ(model_t, pr->model) : NULL;
    if (!m || m->kind != MM_LIVE || !m->ergCount) return NULL;
    return Segment_GetResults(p, m->ergs[0]);
}

/* a PM ends a piece or a split on its length: the stroke that passes it counts up to it, in proportion */
static void upto(int measure, double length, double prevT, double prevD, double *t, double *d)
{
    if (measure == SEG_DIST && *d > length && *d > prevD) { *t = prevT + (*t - prevT) * (length - prevD) / (*d - prevD); *d = length; }
    else if (measure == SEG_TIME && *t > length && *t > prevT) { *d = prevD + (*d - prevD) * (length - prevT) / (*t - prevT); *t = length; }
}

/* Closes the open split of an erg's segment results where it ends (segment-relative s, m). */
static void close_split(segment_t *g, ergres_t *e, double endT, double endD)
{
    if (!e->splitStrokes) return;
    split_t sp = { 0 };
    sp.startTime = e->wallStart;
    sp.time = (int64_t)llround(endT * 1000.0);
    sp.distance = endD;
    double t = endT - e->splitT0, d = endD - e->splitD0;
    sp.pace = d > 0 ? t / d : 0;
    sp.watts = e->splitWatts / e->splitStrokes;
    sp.strokeRate = (int)lround(e->splitSpm / e->splitStrokes);
    sp.heartRate = (int)lround(e->splitHr / e->splitStrokes);
    sp.calories = e->splitCal;
    sp.calph = t > 0 ? e->splitCal * 3600.0 / t : 0;
    sp.dutyCycle = e->r->totals.dutyCycle;
    vec_push(&e->r->splits, &sp, sizeof sp);
    e->splitT0 = endT;
    e->splitD0 = endD;
    e->splitStrokes = 0; e->splitWatts = e->splitHr = e->splitSpm = e->splitCal = 0;
    e->wallStart = filetime_now();
}

static double model_duty(session_t *s, int ergNo)
{
    graphic_t *gr = OBJ(graphic_t, s->graphic);
    for (int l = 1; gr && l <= 16; l++) {
        profile_t *pr = OBJ(profile_t, gr->lanes[l]);
        model_t *m = pr ? OBJ(model_t, pr->model) : NULL;
        for (int i = 0; m && m->kind == MM_LIVE && i < m->ergCount; i++) if (m->ergs[i] == ergNo) return m->duty;
    }
    return 0.4;
}

/* One stroke of erg run r into its current segment; returns 1 when the segment is done. */
static int add_stroke(session_t *s, ergrun_t *r, const stroke_t *st)
{
    segment_t *g = s->segs[r->seg];
    ergres_t *e = erg_results(g, r->ergNo, 1);
    if (!e) return 0;
    if (!e->strokes) { e->wallStart = filetime_now(); e->r->totals.startTime = e->wallStart; }
    double t = st->t - r->segT0, d = st->d - r->segD0;
    double prevT = e->r->totals.time / 1000.0, prevD = e->r->totals.distance;
    upto(g->measure, g->length, prevT, prevD, &t, &d);
    double calph = calph_of(st->watts), cal = calph * (t - prevT) / 3600.0;
    e->strokes++; e->sumWatts += st->watts; e->sumHr += st->hr; e->sumSpm += st->spm;
    e->splitStrokes++; e->splitWatts += st->watts; e->splitHr += st->hr; e->splitSpm += st->spm; e->splitCal += cal;

    split_t *tot = &e->r->totals;
    tot->time = (int64_t)llround(t * 1000.0);
    tot->distance = d;
    tot->pace = d > 0 ? t / d : 0;
    tot->watts = e->sumWatts / e->strokes;
    tot->calories += cal;
    tot->calph = t > 0 ? tot->calories * 3600.0 / t : 0;
    tot->strokeRate = (int)lround(e->sumSpm / e->strokes);
    tot->heartRate = (int)lround(e->sumHr / e->strokes);
    tot->dutyCycle = model_duty(s, r->ergNo);

    sstroke_t k = { tot->time, d, pace_of(st->watts), st->watts, calph, tot->calories, st->spm, st->hr, tot->dutyCycle };
    vec_push(&e->r->strokes, &k, sizeof k);

    double along = g->measure == SEG_DIST ? d : t, splitAt = g->measure == SEG_DIST ? e->splitD0 : e->splitT0, endT = t, endD = d;
    if (g->split > 0 && g->measure != SEG_OPEN && along - splitAt >= g->split) {
        upto(g->measure, splitAt + g->split, prevT, prevD, &endT, &endD);
        e->splitCal -= cal = calph * (t - endT) / 3600.0; close_split(g, e, endT, endD); e->splitCal = cal;  /* the rest of the stroke opens the next split */
    }
    else if (g->split > 0 && g->measure == SEG_OPEN && d - e->splitD0 >= g->split) close_split(g, e, t, d);
    int done = g->measure == SEG_DIST ? d >= g->length : g->measure == SEG_TIME ? t >= g->length : 0;
    if (done) { close_split(g, e, t, d); r->segT0 += t; r->segD0 += d; }  /* the next piece starts where this one ended */
    return done;
}

static void finish(session_t *s, int status)
{
    if (s->status != S_RUNNING && s->status != S_NOTSTARTED) return;
    for (int i = 0; i < s->runCount; i++) {
        ergrun_t *r = &s->runs[i];
        if (!r->done && r->seg < s->segCount) {
            ergres_t *e = erg_results(s->segs[r->seg], r->ergNo, 0);
            if (e) close_split(s->segs[r->seg], e, e->r->totals.time / 1000.0, e->r->totals.distance);
        }
    }
    s->status = status;
    u32 cmd = status == S_ABORTED && s->abortedCmd ? s->abortedCmd : s->finishedCmd;
    if (cmd) post(EV_COMMAND, cmd, status, NULL, NULL);
}

EXPORT void RowSession_Abort(void *p) { session_t *s = OBJ(session_t, p); if (s) finish(s, S_ABORTED); }

EXPORT void RowSession_Destroy(void *p)
{
    session_t *s = OBJ(session_t, p);
    if (!s) return;
    if (current == s) current = NULL;
    for (int i = 0; i < s->segCount; i++) s->segs[i]->session = NULL;
    free(s->title); free(s->startMessage); free(s->finishMessage);
    free(s);
    *(void **)p = NULL;
}

/* ---------------------------------------------------------------- the display mediator */

#define DM_SIZE 7648
#define DM_HELP_CONTEXT 7644     /* Module.GetMediatorValue reads the help context here */
typedef struct {
    int visible, redraw, commPort, challenge, messagePane, discovery, foundSent, setupSent, adjustFps;
    u32 buttons;
    double distanceLimit;
    char title[128];
    void *window;
    int frames; double fpsSince; int fps;
} mediator_t;
static unsigned char *dm_block;
static mediator_t dm;
static double engine_time, last_clock;

static double clock_now(void);
/* The engine's time moves on by the real time since it last looked, times RP_ERG_SPEED (not
 * while erg data is suppressed). */
static void advance_clock(void)
{
    double now = clock_now();
    if (last_clock > 0 && !(devmgr && devmgr->suppressed)) engine_time += (now - last_clock) * speed;
    last_clock = now;
}

enum { HC_HELPBUTTON, HC_INROW, HC_COACHINGCLINIC, HC_INTERNETSTART };
static void set_help(int context) { if (dm_block) *(int *)(dm_block + DM_HELP_CONTEXT) = context; }

EXPORT void *GetDisplayMediator(void)
{
    if (!dm_block) {
        dm_block = new(DM_SIZE);
        dm.discovery = 1;
        dm.buttons = 0xFFFFFFFFu;
        load_pms();
    }
    return dm_block;
}

EXPORT void __crt_dll_initialize(void) {}
EXPORT void __crt_dll_terminate(void) {}

EXPORT void MediatorAction1(void *p) { dm.visible = 1; }   /* show */
EXPORT void MediatorAction2(void *p) { dm.visible = 0; }   /* hide */
EXPORT int MediatorQuery1(void *p) { return dm.visible; }  /* visible */
EXPORT void MediatorAction3(void *p) {}                     /* take focus */
EXPORT void MediatorAction4(void *p) { dm.redraw = 1; }
EXPORT void MediatorAction5(void *p) { dm.redraw = 0; }
EXPORT void MediatorSetValue(void *p, int port) { dm.commPort = port; }
EXPORT void MediatorSetIndex1(void *p, u32 codes) { dm.buttons |= codes; }   /* enable buttons */
EXPORT void MediatorSetIndex2(void *p, u32 codes) { dm.buttons &= ~codes; }  /* disable buttons */
EXPORT int MediatorQuery2(void *p) { return dm.fps; }
EXPORT void MediatorSetText(void *p, const char *t) { snprintf(dm.title, sizeof dm.title, "%s", t ? t : ""); }
EXPORT void MediatorAction6(void *p) { dm.messagePane = 0; }
EXPORT const char *MediatorGetText1(void *p) { return error_message; }
EXPORT const char *MediatorGetText2(void *p) { return error_place; }
EXPORT void MediatorSetFlag(void *p, int challenge) { dm.challenge = challenge; }
EXPORT void *MediatorGetWindow(void *p) { return dm.window; }
EXPORT void MediatorSetNumber(void *p, double limit) { dm.distanceLimit = limit; }
EXPORT void NativeRoutine1(void) { dm.discovery = 0; dm.foundSent = 0; }  /* stop discovery */
EXPORT void NativeRoutine2(void) { dm.discovery = 1; }                    /* start discovery */
EXPORT void NativeRoutine3(void) {}                                        /* unlock */
EXPORT void NativeRoutine4(void) {}                                        /* lock */
EXPORT void Mediator_SetWindow(void *p, void *window) { dm.window = window; }
EXPORT void Mediator_AdjustFPS(void *p) { dm.adjustFps = 1; }
EXPORT void Mediator_StopRow(void *p) { if (current) finish(current, S_ABORTED); }
EXPORT void Mediator_StartForm(void *p, int show, int context) { post(EV_STARTFORM, show, context, NULL, NULL); }

/* A button of the display: its command runs when the button is enabled. */
EXPORT void Mediator_PressButton(void *p, u32 code)
{
    if (!(dm.buttons & code)) return;
    switch (code) {
    case 4: post(EV_MEDIATOR, 0, CB_SESSION_SETUP, NULL, NULL); break;
    case 8: post(EV_MEDIATOR, 0, CB_CONTROL_CENTRE, NULL, NULL); break;
    case 16: post(EV_MEDIATOR, 0, CB_COACHING_CLINIC, NULL, NULL); break;
    case 32: post(EV_MEDIATOR, 0, CB_HELP, NULL, NULL); break;
    case 64: Mediator_StopRow(p); break;
    case 2: post(EV_MEDIATOR, 0, CB_DISPLAY_CLOSED, NULL, NULL); break;
    }
}

/* PM status 0 (OK) with a PM, 1 (none); the texts are the first PM's. */
EXPORT int GetNativeValue(void) { load_pms(); return pm_count ? 0 : 1; }
EXPORT const char *GetNativeText1(void) { load_pms(); return pm_count ? pms[0].label : ""; }
EXPORT const char *GetNativeText2(void) { load_pms(); return pm_count ? pms[0].hardware : ""; }
EXPORT const char *GetNativeText3(void) { load_pms(); return pm_count ? pms[0].firmware : ""; }
EXPORT const char *GetNativeText4(void) { load_pms(); return pm_count ? pms[0].screen : ""; }
EXPORT const char *GetNativeText5(void) { load_pms(); return pm_count ? pms[0].serial : ""; }

/* Starts a session: the display shows it and its ergs row from the start of their files. */
EXPORT void ShowSession(void *p, void *sessionBlock)
{
    session_t *s = OBJ(session_t, sessionBlock);
    if (!s) return;
    GetDisplayMediator();
    if (current && current != s) finish(current, S_SHUTDOWN);
    current = s;
    s->status = S_RUNNING;
    advance_clock();               /* the time before the start (a prompt that held the display) is not rowed */
    s->t0 = engine_time;
    s->now = 0;
    s->rowingStarted = 0;
    s->runCount = 0;
    if (s->segCount && s->segs[0]->countdown > s->countdown) s->countdown = (int)s->segs[0]->countdown;
    /* one run per erg that drives a boat of the field; a session with no field rows erg 0 */
    graphic_t *gr = OBJ(graphic_t, s->graphic);
    int any = 0;
    for (int l = 1; gr && l <= 16; l++) {
        profile_t *pr = OBJ(profile_t, gr->lanes[l]);
        model_t *m = pr ? OBJ(model_t, pr->model) : NULL;
        if (!m || m->kind != MM_LIVE) continue;
        any = 1;
        for (int i = 0; i < m->ergCount; i++) {
            int seen = 0;
            for (int j = 0; j < s->runCount; j++) seen |= s->runs[j].ergNo == m->ergs[i];
            if (!seen && s->runCount < 16) s->runs[s->runCount++] = (ergrun_t){ .ergNo = m->ergs[i] };
        }
    }
    if (!any) s->runs[s->runCount++] = (ergrun_t){ .ergNo = 0 };
    for (int i = 0; i < s->runCount; i++) s->runs[i].pm = pm_for(s->runs[i].ergNo);
    int coaching = s->segCount && s->segs[0]->kind == K_COACH;
    set_help(coaching ? HC_COACHINGCLINIC : HC_INROW);
    s->held = s->segCount && s->segs[0]->kind == K_INTERNET;
    if (s->held) { set_help(HC_INTERNETSTART); post(EV_STARTFORM, 1, 0, NULL, NULL); }  /* SINGLES_MODE */
}

static double clock_now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

static void run_session(session_t *s)
{
    if (s->held) s->t0 = engine_time;
    double t = engine_time - s->t0 - s->countdown;
    s->now = t;
    if (t < 0 || !s->segCount || s->held) return;
    int allDone = 1, anyPm = 0;
    for (int i = 0; i < s->runCount; i++) {
        ergrun_t *r = &s->runs[i];
        if (!r->pm) continue;
        anyPm = 1;
        while (!r->done && r->next < r->pm->count && r->pm->strokes[r->next].t <= t) {
            const stroke_t *st = &r->pm->strokes[r->next++];
            r->t = st->t; r->d = st->d; r->spm = st->spm; r->hr = st->hr; r->watts = st->watts;
            if (!s->rowingStarted) { s->rowingStarted = 1; notify(GetObservable(17)); }
            if (add_stroke(s, r, st) && ++r->seg == s->segCount) r->done = 1;
        }
        if (!r->done) allDone = 0;
    }
    if (anyPm && allDone && s->segs[0]->kind != K_INTERNET) finish(s, S_FINISHED);  /* online: the race client ends it */
}

/* What the engine's delivery and DisplayMediatorM.ProcessCommands run (ajx): the engine's work since the last call. */
EXPORT void MediatorProcessCommands(void *p)
{
    advance_clock();
    double now = last_clock;
    dm.frames++;
    if (now - dm.fpsSince >= 1.0) { dm.fps = (int)(dm.frames / (now - dm.fpsSince)); dm.frames = 0; dm.fpsSince = now; }
    if (dm.visible && !dm.setupSent) { dm.setupSent = 1; post(EV_MEDIATOR, 0, CB_SETUP_FINISHED, NULL, NULL); }
    if (dm.adjustFps) { dm.adjustFps = 0; post(EV_MEDIATOR, 0, CB_ADJUST_FPS, NULL, NULL); }
    load_pms();
    if (pms_reloaded) { pms_reloaded = 0; dm.foundSent = 0; }
    if (dm.discovery && pm_count && !dm.foundSent) { dm.foundSent = 1; notify(GetObservable(16)); }
    if (error_pending) { error_pending = 0; post(EV_MEDIATOR, 0, CB_ERROR, NULL, NULL); }
    cards_tick();
    if (current && current->status == S_RUNNING) run_session(current);
    if (current && current->status != S_RUNNING) set_help(HC_HELPBUTTON);
}

/* ---------------------------------------------------------------- online race (RaceClientM) */

static struct { int boatId; double metres; } peers[16];
static double peer_distance(int boatId)
{
    for (int i = 0; i < 16; i++) if (peers[i].boatId == boatId) return peers[i].metres;
    return 0;
}
/* the distance another boat of the race has reported */
EXPORT void RaceClient_SetPeerDistance(int boatId, double metres)
{
    int at = -1;
    for (int i = 0; i < 16 && at < 0; i++) if (peers[i].boatId == boatId || !peers[i].boatId) at = i;
    if (at >= 0) { peers[at].boatId = boatId; peers[at].metres = metres; }
}
static session_t *online(void) { return current && current->segCount && current->segs[0]->kind == K_INTERNET ? current : NULL; }
/* the race starts in `seconds`: the held session counts down from then */
EXPORT void RaceClient_Start(double seconds)
{
    session_t *s = online();
    if (s && s->held) { advance_clock(); s->held = 0; s->t0 = engine_time + seconds - s->countdown; memset(peers, 0, sizeof peers); }
}
/* the local boat's time (ms) and distance in the race: -1 no race rowing, 0 on the way, 1 done */
EXPORT int RaceClient_Progress(double *ms, double *metres)
{
    session_t *s = online();
    if (!s || s->held || s->status != S_RUNNING || !s->runCount) return -1;
    ergres_t *e = erg_results(s->segs[0], s->runs[0].ergNo, 0);
    *ms = e ? (double)e->r->totals.time : 0;
    *metres = e ? e->r->totals.distance : 0;
    return s->runs[0].done;
}
/* the race is over for this computer: finished when its boat got home, else stopped */
EXPORT void RaceClient_End(void)
{
    session_t *s = online();
    if (s) finish(s, s->runCount && s->runs[0].done ? S_FINISHED : S_ABORTED);
}

/* distance of a boat that no erg drives, at session time t */
static double model_distance(session_t *s, model_t *m, double t)
{
    if (t <= 0) return 0;
    if (m->kind == MM_PACEBOAT) {
        double d = 0;
        for (int i = 0; i < m->splitCount && t > 0; i++) {
            paceSplit_t *sp = &m->splits[i];
            if (sp->pace <= 0) break;
            double span = sp->distance > 0 ? sp->distance * sp->pace : sp->time > 0 ? sp->time : t;
            double dt = t < span ? t : span;
            d += dt / sp->pace; t -= dt;
        }
        return d;
    }
    if (m->kind == MM_PACESETTER && s->segCount) {
        segment_t *g = s->segs[0];
        double pace = (g->paceLo + g->paceHi) / 2;
        return pace > 0 ? t / pace : (s->runCount ? s->runs[0].d : 0);
    }
    if (m->kind == MM_PEER) return peer_distance(m->peerId);
    if (m->kind == MM_STROKE && m->strokeVector) {
        vec_t *v = m->strokeVector;
        sstroke_t *first = get32(&v->first), *last = get32(&v->last);
        double d = 0;
        for (sstroke_t *k = first; k && k < last && k->time <= t * 1000.0; k++) d = k->distance;
        return d;
    }
    return 0;
}

/* What the stand-in display shows: the session and every lane of its field. */
EXPORT const char *Display_Describe(void)
{
    static char text[4096];
    int n = 0;
    session_t *s = current;
    static const char *states[] = { "not started", "rowing", "stopped", "finished", "closed", "error" };
    load_pms();
    n += snprintf(text + n, sizeof text - n, "%s\n", pm_count ? "" : "No PM found.");
    if (!s) { n += snprintf(text + n, sizeof text - n, "No session."); return text; }
    n += snprintf(text + n, sizeof text - n, "%s - %s", s->title ? s->title : "", states[s->status % 6]);
    if (s->status == S_RUNNING && s->now < 0) n += snprintf(text + n, sizeof text - n, " - start in %d", (int)ceil(-s->now));
    else n += snprintf(text + n, sizeof text - n, " - %d:%04.1f", (int)(s->now > 0 ? s->now : 0) / 60, fmod(s->now > 0 ? s->now : 0, 60));
    if (s->startMessage && s->now <= 0) n += snprintf(text + n, sizeof text - n, "\n%s", s->startMessage);
    graphic_t *gr = OBJ(graphic_t, s->graphic);
    for (int l = 1; gr && l <= 16 && n < (int)sizeof text - 200; l++) {
        profile_t *pr = OBJ(profile_t, gr->lanes[l]);
        model_t *m = pr ? OBJ(model_t, pr->model) : NULL;
        if (!m) continue;
        const char *name = pr->texts[0] ? pr->texts[0] : "";
        if (m->kind == MM_LIVE) {
            ergrun_t *r = NULL;
            for (int i = 0; i < s->runCount; i++) if (m->ergCount && s->runs[i].ergNo == m->ergs[0]) r = &s->runs[i];
            double pace = r && r->watts > 0 ? pace_of(r->watts) * 500 : 0;
            n += snprintf(text + n, sizeof text - n, "\nLane %d  %s  erg %d: %.0f m  %d:%04.1f/500m  %d spm  %d bpm", l, name,
                          m->ergCount ? m->ergs[0] : 0, r ? r->d : 0, (int)pace / 60, fmod(pace, 60), r ? r->spm : 0, r ? r->hr : 0);
        } else {
            static const char *kinds[] = { "", "", "pace boat", "pace setter", "online boat", "coach", "past row" };
            n += snprintf(text + n, sizeof text - n, "\nLane %d  %s  %s: %.0f m", l, name, kinds[m->kind % 7], model_distance(s, m, s->now));
        }
    }
    return text;
}

/* ---------------------------------------------------------------- the smart card reader */

/* Card block (managed, 48 bytes): the reader's state through +0, the last error at +40. */
enum { D_INACTIVE, D_ACTIVE, D_PMERROR, D_DISCOVERY, D_WRITEERROR };
enum { C_NOTPRESENT, C_PRESENT, C_INVALID };
typedef struct { int driver, card, polling, pending; observable_t driverObs, cardObs; } card_t;

static void *cards[8];
EXPORT void *ConstructPM3SmartCard(void *p, u32 port)
{
    attach(p, sizeof(card_t));
    for (int i = 0; i < 8; i++) if (!cards[i]) { cards[i] = p; break; }
    return p;
}

static void card_error(void *p, const char *text) { put32((char *)p + 40, dup_text(text)); }

EXPORT void AttachSmartCardObserver(void *p, int which, void *observer)
{
    card_t *c = OBJ(card_t, p);
    if (c) Observable_Attach(which ? &c->cardObs : &c->driverObs, observer);
}

static const char *card_file(void) { const char *f = getenv("RP_CARD_IMAGE"); return f && *f ? f : NULL; }

static void card_look(void *p)
{
    card_t *c = OBJ(card_t, p);
    if (!c) return;
    const char *file = card_file();
    int driver = file ? D_ACTIVE : D_INACTIVE, card = C_NOTPRESENT;
    if (file) { FILE *f = fopen(file, "rb"); if (f) { card = C_PRESENT; fclose(f); } }
    if (!file) card_error(p, "No LogCard reader found (RP_CARD_IMAGE is not set).");
    int changed = driver != c->driver || card != c->card;
    c->driver = driver; c->card = card;
    if (changed || c->pending) { notify(&c->driverObs); notify(&c->cardObs); }
    c->pending = 0;
}

/* Initialise: the driver looks for the reader, then reports what it found. */
EXPORT void SmartCardAction1(void *p)
{
    card_t *c = OBJ(card_t, p);
    if (!c) return;
    c->driver = D_DISCOVERY; c->polling = 1; c->pending = 2;
    notify(&c->driverObs);
}

/* The reader is looked for on the tick after the one that reported the discovery state. */
static void cards_tick(void)
{
    for (int i = 0; i < 8; i++) {
        card_t *c = OBJ(card_t, cards[i]);
        if (c && c->pending && --c->pending == 0) { c->pending = 1; card_look(cards[i]); }
    }
}
EXPORT void SmartCardAction2(void *p) { card_t *c = OBJ(card_t, p); if (c) { c->driver = D_INACTIVE; c->polling = 0; notify(&c->driverObs); } }
EXPORT void SmartCardAction3(void *p) { SmartCardAction1(p); }
EXPORT void SmartCardAction4(void *p) { card_t *c = OBJ(card_t, p); if (c) c->polling = 1; }
EXPORT void SmartCardAction5(void *p) { card_t *c = OBJ(card_t, p); if (c) c->polling = 0; }
EXPORT int SmartCardQuery1(void *p) { card_t *c = OBJ(card_t, p); return c ? c->driver : D_INACTIVE; }
EXPORT int SmartCardQuery2(void *p)
{
    card_t *c = OBJ(card_t, p);
    if (c && c->polling && !c->pending && c->driver != D_INACTIVE) card_look(p);
    return c ? c->card : C_NOTPRESENT;
}

static short card_fail(void *p, int state, const char *text)
{
    card_t *c = OBJ(card_t, p);
    card_error(p, text);
    if (c) { c->driver = state; notify(&c->driverObs); }
    return -1;
}

/* Read: card bytes start..end into buffer; the image may be shorter than the card. */
EXPORT short ReadCardDataBlock(void *p, u32 start, u32 end, unsigned char *buffer, u32 *count)
{
    *count = 0;
    const char *file = card_file();
    FILE *f = file ? fopen(file, "rb") : NULL;
    if (!f) return card_fail(p, D_PMERROR, "The LogCard could not be read.");
    if (end >= start && fseek(f, start, SEEK_SET) == 0) *count = (u32)fread(buffer, 1, end - start + 1, f);
    fclose(f);
    return 0;
}

/* Write: buffer onto card bytes start..end. */
EXPORT short ReadCardDataBlock2(void *p, u32 start, u32 end, unsigned char *buffer, u32 *count)
{
    *count = 0;
    const char *file = card_file();
    FILE *f = file ? fopen(file, "r+b") : NULL;
    if (!f && file) f = fopen(file, "w+b");
    if (!f) return card_fail(p, D_WRITEERROR, "The LogCard could not be written.");
    if (end >= start && fseek(f, start, SEEK_SET) == 0) *count = (u32)fwrite(buffer, 1, end - start + 1, f);
    int ok = fclose(f) == 0 && *count == end - start + 1;
    return ok ? 0 : card_fail(p, D_WRITEERROR, "The LogCard could not be written.");
}

static void detach_all(void *observer)
{
    for (int i = 0; i < 32; i++) {
        observable_t *o = observables[i];
        for (int j = 0; o && j < o->count; j++)
            if (o->observers[j] == observer) { o->observers[j] = o->observers[--o->count]; j--; }
    }
}

/* ---------------------------------------------------------------- race client block */

/* The client's memory as RaceClientM and Module's helpers read it; the race stand-in fills it. */
static void *race_client;
EXPORT void *CreateRaceClient(void) { if (!race_client) race_client = new(2960); return race_client; }
EXPORT int RaceClientQuery(void *p) { return 0; }
EXPORT unsigned char RaceClientCheck1(void *p) { return 0; }
EXPORT unsigned char RaceClientCheck2(void *p) { return 0; }
EXPORT void RaceObserverCall2(void *p, int id, void *o) {}
EXPORT void RaceObserverCall4(void *p, int id, void *o) {}
typedef struct { int chat, race, idle, type; } rowstate_t;
EXPORT unsigned char NotifyRowState(void *p, rowstate_t state) { return 1; }
EXPORT vec_t *GetComputerDataList(void *p, vec_t *out) { memset(out, 0, sizeof *out); return out; }

/* std::string (28 bytes): the text's address in its first 8 bytes */
EXPORT const char *GetStringChars(void *s) { const char *t = s ? *(const char **)s : NULL; return t ? t : ""; }
EXPORT void DestroyString(void *s) { if (s) { free(*(char **)s); *(char **)s = NULL; } }

/* ---------------------------------------------------------------- OpenGL and Win32 of the preview */

EXPORT void *GetDC(void *window) { return window ? window : (void *)1; }
EXPORT int DescribePixelFormat(void *dc, int format, u32 size, void *pfd) { return 1; }
EXPORT int SetPixelFormat(void *dc, int format, void *pfd) { return 1; }
EXPORT void *wglCreateContext(void *dc) { static int context; return &context; }
EXPORT int wglMakeCurrent(void *dc, void *context) { return 1; }
EXPORT int wglDeleteContext(void *context) { return 1; }
EXPORT int SwapBuffers(void *dc) { return 1; }
EXPORT void *GetActiveView(void) { return NULL; }
EXPORT void DetachRaceView(void *view) {}
EXPORT void glClearColor(float r, float g, float b, float a) {}
EXPORT void glCullFace(u32 mode) {}
EXPORT void glDepthFunc(u32 f) {}
EXPORT void glEnable(u32 cap) {}
EXPORT void glFinish(void) {}
EXPORT void glLoadIdentity(void) {}
EXPORT void glMatrixMode(u32 mode) {}
EXPORT void glViewport(int x, int y, int w, int h) {}
EXPORT void gluPerspective(double fovy, double aspect, double zNear, double zFar) {}
