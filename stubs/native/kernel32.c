/* Stand-in for the Windows kernel32.dll functions that DSTBench's activity monitors declare:
 * OpenProcess, GetProcessIoCounters and CloseHandle. A process handle holds the open file
 * /proc/<pid>/io, so OpenProcess fails (returns NULL) where Linux denies reading it, as Windows
 * denies a process that the caller may not query. IO_COUNTERS is filled from that file: like
 * Windows' counters, which count every read and write call (cached, pipe and network I/O
 * included), the transfer counts are rchar/wchar and the operation counts syscr/syscw; Linux
 * keeps no count of other operations, so those stay 0. Error codes go to errno, where Mono's
 * SetLastError reads them. Built as libkernel32.so. */
#include <errno.h>
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

#define ERROR_ACCESS_DENIED 5
#define ERROR_INVALID_HANDLE 6
#define ERROR_INVALID_PARAMETER 87

typedef struct {
    uint64_t ReadOperationCount, WriteOperationCount, OtherOperationCount;
    uint64_t ReadTransferCount, WriteTransferCount, OtherTransferCount;
} IO_COUNTERS;

typedef struct { int fd; } PROCESS_HANDLE;

PROCESS_HANDLE *OpenProcess(uint32_t desiredAccess, int32_t inheritHandle, uint32_t processId)
{
    char path[64], c;
    snprintf(path, sizeof path, "/proc/%u/io", processId);
    int fd = processId == 0 ? -1 : open(path, O_RDONLY | O_CLOEXEC);
    if (fd < 0) { errno = processId == 0 || errno == ENOENT ? ERROR_INVALID_PARAMETER : ERROR_ACCESS_DENIED; return NULL; }
    /* Linux checks the right to read another process's counters on each read, not on open. */
    if (pread(fd, &c, 1, 0) != 1) { close(fd); errno = ERROR_ACCESS_DENIED; return NULL; }
    PROCESS_HANDLE *h = malloc(sizeof *h);
    h->fd = fd;
    return h;
}

int32_t GetProcessIoCounters(PROCESS_HANDLE *h, IO_COUNTERS *c)
{
    char buf[512], *line, *save;
    ssize_t n = h == NULL ? -1 : pread(h->fd, buf, sizeof buf - 1, 0);
    if (n <= 0 || c == NULL) { errno = ERROR_INVALID_HANDLE; return 0; }
    buf[n] = 0;
    memset(c, 0, sizeof *c);
    for (line = strtok_r(buf, "\n", &save); line; line = strtok_r(NULL, "\n", &save)) {
        unsigned long long v;
        char key[32];
        if (sscanf(line, "%31[^:]: %llu", key, &v) != 2) continue;
        if (!strcmp(key, "rchar")) c->ReadTransferCount = v;
        else if (!strcmp(key, "wchar")) c->WriteTransferCount = v;
        else if (!strcmp(key, "syscr")) c->ReadOperationCount = v;
        else if (!strcmp(key, "syscw")) c->WriteOperationCount = v;
    }
    return 1;
}

int32_t CloseHandle(PROCESS_HANDLE *h)
{
    if (h == NULL || close(h->fd) != 0) { errno = ERROR_INVALID_HANDLE; return 0; }
    free(h);
    return 1;
}
