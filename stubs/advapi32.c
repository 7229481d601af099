/*
 * Stand-in for the Windows Service Control Manager, as reached through advapi32.dll.
 * Not the real manager: it runs no service programs. It keeps a table of services (name,
 * display name, binary path, state) in a plain text file, one tab-separated line a service,
 * at the path in SCM_SERVICES_FILE (default /tmp/scm-services.txt), and exports the calls that
 * src/ServiceInstaller.vb makes, with their Win32 signatures. Mono loads it for "advapi32.dll"
 * from beside the program or from LD_LIBRARY_PATH. A refusal returns the failure value and
 * sets errno to the Win32 error code, which Mono hands to Marshal.GetLastWin32Error.
 * Build: gcc -shared -fPIC -o stubs/libadvapi32.so stubs/advapi32.c
 */
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define ERROR_SERVICE_ALREADY_RUNNING 1056
#define ERROR_INVALID_SERVICE_CONTROL 1052
#define ERROR_SERVICE_DOES_NOT_EXIST 1060
#define ERROR_SERVICE_NOT_ACTIVE 1062
#define ERROR_SERVICE_EXISTS 1073
#define ERROR_WRITE_FAULT 29
#define SERVICE_WIN32_OWN_PROCESS 0x10
#define SERVICE_CONTROL_STOP 1
#define SERVICE_ACCEPT_STOP 1
#define SERVICE_STOPPED 1
#define SERVICE_RUNNING 4
#define MAX_SERVICES 64
#define FIELD 512

typedef struct {
    uint32_t dwServiceType, dwCurrentState, dwControlsAccepted, dwWin32ExitCode,
             dwServiceSpecificExitCode, dwCheckPoint, dwWaitHint;
} SERVICE_STATUS;

typedef struct { char name[FIELD], display[FIELD], path[FIELD]; int state; } service_t;

/* A handle: the manager's has an empty name, a service's names its service. */
typedef struct { char name[FIELD]; } handle_t;

static service_t table[MAX_SERVICES];
static int count;

static const char *table_file(void) {
    const char *file = getenv("SCM_SERVICES_FILE");
    return file && *file ? file : "/tmp/scm-services.txt";
}

/* UTF-16 from the caller to UTF-8 for the table; NULL gives "". */
static void to_utf8(const uint16_t *in, char *out) {
    size_t n = 0;
    for (; in && *in && n + 4 < FIELD; in++) {
        uint32_t c = *in;
        if (c >= 0xD800 && c < 0xDC00 && in[1] >= 0xDC00 && in[1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (*++in - 0xDC00);
        if (c < 0x80) out[n++] = (char)c;
        else if (c < 0x800) { out[n++] = 0xC0 | c >> 6; out[n++] = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { out[n++] = 0xE0 | c >> 12; out[n++] = 0x80 | (c >> 6 & 0x3F); out[n++] = 0x80 | (c & 0x3F); }
        else { out[n++] = 0xF0 | c >> 18; out[n++] = 0x80 | (c >> 12 & 0x3F); out[n++] = 0x80 | (c >> 6 & 0x3F); out[n++] = 0x80 | (c & 0x3F); }
    }
    out[n] = 0;
}

static void load(void) {
    char line[4 * FIELD];
    FILE *f = fopen(table_file(), "r");
    count = 0;
    if (!f) return;
    while (count < MAX_SERVICES && fgets(line, sizeof line, f)) {
        service_t *s = &table[count];
        if (sscanf(line, "%511[^\t]\t%511[^\t]\t%511[^\t]\t%d", s->name, s->display, s->path, &s->state) == 4) count++;
    }
    fclose(f);
}

static int save(void) {
    FILE *f = fopen(table_file(), "w");
    if (!f) { errno = ERROR_WRITE_FAULT; return 0; }
    for (int i = 0; i < count; i++)
        fprintf(f, "%s\t%s\t%s\t%d\n", table[i].name, table[i].display, table[i].path, table[i].state);
    fclose(f);
    return 1;
}

/* The service of that name, read afresh from the table, or NULL with errno set. */
static service_t *find(const char *name) {
    load();
    for (int i = 0; i < count; i++)
        if (strcasecmp(table[i].name, name) == 0) return &table[i];
    errno = ERROR_SERVICE_DOES_NOT_EXIST;
    return NULL;
}

static handle_t *new_handle(const char *name) {
    handle_t *h = calloc(1, sizeof *h);
    strcpy(h->name, name);
    return h;
}

void *OpenSCManagerW(const uint16_t *machine, const uint16_t *database, uint32_t access) {
    return new_handle("");
}

void *OpenServiceW(handle_t *manager, const uint16_t *service_name, uint32_t access) {
    char name[FIELD];
    to_utf8(service_name, name);
    return find(name) ? new_handle(name) : NULL;
}

void *CreateServiceW(handle_t *manager, const uint16_t *service_name, const uint16_t *display_name,
                     uint32_t access, uint32_t service_type, uint32_t start_type, uint32_t error_control,
                     const uint16_t *binary_path, const uint16_t *load_order_group, uint32_t *tag_id,
                     const uint16_t *dependencies, const uint16_t *start_name, const uint16_t *password) {
    service_t s = { .state = SERVICE_STOPPED };
    to_utf8(service_name, s.name);
    to_utf8(display_name, s.display);
    to_utf8(binary_path, s.path);
    if (find(s.name)) { errno = ERROR_SERVICE_EXISTS; return NULL; }
    table[count++] = s;
    return save() ? new_handle(s.name) : NULL;
}

int StartServiceW(handle_t *service, uint32_t argc, const uint16_t **argv) {
    service_t *s = find(service->name);
    if (!s) return 0;
    if (s->state == SERVICE_RUNNING) { errno = ERROR_SERVICE_ALREADY_RUNNING; return 0; }
    s->state = SERVICE_RUNNING;
    return save();
}

int QueryServiceStatus(handle_t *service, SERVICE_STATUS *status) {
    service_t *s = find(service->name);
    if (!s) return 0;
    memset(status, 0, sizeof *status);
    status->dwServiceType = SERVICE_WIN32_OWN_PROCESS;
    status->dwCurrentState = s->state;
    status->dwControlsAccepted = s->state == SERVICE_RUNNING ? SERVICE_ACCEPT_STOP : 0;
    return 1;
}

int ControlService(handle_t *service, uint32_t control, SERVICE_STATUS *status) {
    service_t *s = find(service->name);
    if (!s) return 0;
    if (control != SERVICE_CONTROL_STOP) { errno = ERROR_INVALID_SERVICE_CONTROL; return 0; }
    if (s->state != SERVICE_RUNNING) { errno = ERROR_SERVICE_NOT_ACTIVE; return 0; }
    s->state = SERVICE_STOPPED;
    return save() && QueryServiceStatus(service, status);
}

int DeleteService(handle_t *service) {
    service_t *s = find(service->name);
    if (!s) return 0;
    *s = table[--count];
    return save();
}

int CloseServiceHandle(handle_t *handle) {
    free(handle);
    return 1;
}
