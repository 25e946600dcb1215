/*
 * Stand-in for the Win32 calls the main program declares in GLOBAL.vb that have no Linux
 * counterpart: GetSystemInfo (kernel32), midiOutOpen / midiOutShortMsg / midiOutClose (winmm)
 * and HtmlHelpA (HHCtrl.ocx). MUmain.exe.config maps those library names to this file with
 * <dllmap>. Build: gcc -shared -fPIC -O2 -o libmustub.so mustub.c
 *
 * Log (file named by the environment variable MU_MIDI_LOG, appended; nothing when unset):
 *   midiOutShortMsg  one line per message: the 32-bit dwMsg as 8 upper-case hex digits,
 *                    e.g. note on ch 1, key 60, velocity 100 = "00643C90" (status in the low byte)
 *   HtmlHelpA        "HtmlHelpA <uCommand> <file> <topic>", e.g.
 *                    "HtmlHelpA 0 MidiUtil.chm Html/MidiUtilEg.htm" (topic empty when none)
 */
#define _GNU_SOURCE
#include <sched.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

/* GLOBAL.SYSTEM_INFO: nine 4-byte fields. */
typedef struct {
    int32_t dwOemID;                 /* low word: wProcessorArchitecture */
    int32_t dwPageSize;
    int32_t lpMinimumApplicationAddress;
    int32_t lpMaximumApplicationAddress;
    int32_t dwActiveProcessorMask;
    int32_t dwNumberOfProcessors;
    int32_t dwProcessorType;
    int32_t dwAllocationGranularity;
    int32_t dwReserved;              /* wProcessorLevel | wProcessorRevision << 16 */
} SYSTEM_INFO32;

static void mu_log(const char *line)
{
    const char *path = getenv("MU_MIDI_LOG");
    FILE *f;
    if (!path || !*path) return;
    f = fopen(path, "a");
    if (!f) return;
    fprintf(f, "%s\n", line);
    fclose(f);
}

/* "cpu family", "model", "stepping" from /proc/cpuinfo; -1 where absent. */
static void cpu_ids(int *family, int *model, int *stepping)
{
    char line[256];
    FILE *f = fopen("/proc/cpuinfo", "r");
    *family = *model = *stepping = -1;
    if (!f) return;
    while (fgets(line, sizeof line, f)) {
        char *colon = strchr(line, ':');
        if (!colon) continue;
        if (*family < 0 && !strncmp(line, "cpu family", 10)) *family = atoi(colon + 1);
        else if (*model < 0 && !strncmp(line, "model\t", 6)) *model = atoi(colon + 1);
        else if (*stepping < 0 && !strncmp(line, "stepping", 8)) *stepping = atoi(colon + 1);
        if (!strcmp(line, "\n") && *family >= 0) break; /* first processor only */
    }
    fclose(f);
}

void GetSystemInfo(SYSTEM_INFO32 *si)
{
    long pg = sysconf(_SC_PAGESIZE), n = sysconf(_SC_NPROCESSORS_ONLN);
    uint32_t mask = 0;
    int family, model, stepping, arch, type, i;
    cpu_set_t set;
    if (!si) return;
    if (pg <= 0) pg = 4096;
    if (n <= 0) n = 1;
#if defined(__x86_64__)
    arch = 9; type = 8664;      /* PROCESSOR_ARCHITECTURE_AMD64, PROCESSOR_AMD_X8664 */
#elif defined(__i386__)
    arch = 0; type = 586;       /* PROCESSOR_ARCHITECTURE_INTEL, PROCESSOR_INTEL_PENTIUM */
#elif defined(__aarch64__)
    arch = 12; type = 0;        /* PROCESSOR_ARCHITECTURE_ARM64 */
#else
    arch = 0xFFFF; type = 0;    /* PROCESSOR_ARCHITECTURE_UNKNOWN */
#endif
    /* The CPUs this process may run on, as Windows' active mask (first 32 only). */
    CPU_ZERO(&set);
    if (sched_getaffinity(0, sizeof set, &set) == 0) {
        for (i = 0; i < 32; i++)
            if (CPU_ISSET(i, &set)) mask |= 1u << i;
    }
    if (!mask) mask = n >= 32 ? 0xFFFFFFFFu : (1u << n) - 1;
    cpu_ids(&family, &model, &stepping);
    if (family < 0) family = 6;
    if (model < 0) model = 0;
    if (stepping < 0) stepping = 0;

    si->dwOemID = arch;
    si->dwPageSize = (int32_t)pg;
    si->lpMinimumApplicationAddress = 0x00010000;
    si->lpMaximumApplicationAddress = 0x7FFEFFFF;
    si->dwActiveProcessorMask = (int32_t)mask;
    si->dwNumberOfProcessors = (int32_t)n;
    si->dwProcessorType = type;
    si->dwAllocationGranularity = 65536;
    si->dwReserved = (int32_t)((family & 0xFFFF) | (uint32_t)(((model & 0xFF) << 8) | (stepping & 0xFF)) << 16);
}

/* MIDI out: one device (0) and the mapper (-1); handles are slots 1..255 of this table. */
#define MMSYSERR_BADDEVICEID 2
#define MMSYSERR_ALLOCATED 4
#define MMSYSERR_INVALHANDLE 5
#define MMSYSERR_INVALPARAM 11
#define MAX_OPEN 256
static unsigned char open_handles[MAX_OPEN];
static int next_handle = 1;

static int valid_handle(int32_t h) { return h > 0 && h < MAX_OPEN && open_handles[h]; }

int32_t midiOutOpen(int32_t *lphMidiOut, int32_t uDeviceID, int32_t dwCallback, int32_t dwInstance, int32_t dwFlags)
{
    int i;
    (void)dwCallback; (void)dwInstance; (void)dwFlags;
    if (!lphMidiOut) return MMSYSERR_INVALPARAM;
    if (uDeviceID != -1 && uDeviceID != 0) return MMSYSERR_BADDEVICEID;
    for (i = 0; i < MAX_OPEN - 1; i++) {
        int h = next_handle;
        next_handle = next_handle % (MAX_OPEN - 1) + 1;
        if (!open_handles[h]) {
            open_handles[h] = 1;
            *lphMidiOut = h;
            return 0;
        }
    }
    return MMSYSERR_ALLOCATED;
}

int32_t midiOutShortMsg(int32_t hMidiOut, int32_t dwMsg)
{
    char line[16];
    if (!valid_handle(hMidiOut)) return MMSYSERR_INVALHANDLE;
    snprintf(line, sizeof line, "%08X", (uint32_t)dwMsg);
    mu_log(line);
    return 0;
}

int32_t midiOutClose(int32_t hMidiOut)
{
    if (!valid_handle(hMidiOut)) return MMSYSERR_INVALHANDLE;
    open_handles[hMidiOut] = 0;
    return 0;
}

/*
 * dwData is the topic string (HH_DISPLAY_TOPIC, uCommand 0) as a char pointer: the Declare's
 * dwData must be ByVal As String for Mono to pass it (ByRef As String is marshaled as an ANSI
 * BSTR, which Mono rejects). There is no help viewer here: the request goes to the log.
 */
int32_t HtmlHelpA(int32_t hwndCaller, const char *pszFile, int32_t uCommand, const char *dwData)
{
    char line[1024];
    (void)hwndCaller;
    snprintf(line, sizeof line, "HtmlHelpA %d %s %s", uCommand, pszFile ? pszFile : "",
             uCommand == 0 && dwData ? dwData : "");
    mu_log(line);
    return 0;
}
