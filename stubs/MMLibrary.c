/* Stand-in for the native common-memory library MMLibrary.dll, which is not to be had here: the
   five functions that MMVb declares. A named area is POSIX shared memory (/dev/shm) shared by
   every process that names it, mapped below 2^31 (at a hint address, one per area) because MMVb
   keeps addresses in 32-bit Integers. Locks are fcntl record locks on the area, one byte per
   lock number. */
#define _GNU_SOURCE
#include <errno.h>
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <time.h>
#include <unistd.h>

#define AREA_SIZE (512 * 1024)
#define MAX_AREAS 16

#define MM_OK 0
#define MM_ALREADY_MAPPED ((int)0xEF24002D)
#define MM_CANNOT_MAP ((int)0xEF240010)
#define MM_NOT_MAPPED ((int)0xEF240011)
#define MM_BAD_LOCK_MODE ((int)0xEF240012)
#define MM_LOCK_TIMEOUT ((int)0xEF240013)

#define LOCK_EXCLUSIVE 1
#define LOCK_SHARED 2
#define LOCK_UNLOCK 3

static struct {
    char name[256];
    uintptr_t addr;
    int fd;
} areas[MAX_AREAS];
static int area_count;

int MMInit(int unused)
{
    (void)unused;
    return MM_OK;
}

/* Maps the named area and gives its address and size; a name already mapped in this process
   gives the same address and MM_ALREADY_MAPPED. */
int MMMap(const char *name, int flag, int *addr, unsigned int *size)
{
    char shm_name[258];
    void *p;
    int fd, i;

    (void)flag;
    for (i = 0; i < area_count; i++) {
        if (strcmp(areas[i].name, name) == 0) {
            *addr = (int)areas[i].addr;
            *size = AREA_SIZE;
            return MM_ALREADY_MAPPED;
        }
    }
    if (area_count == MAX_AREAS || name[0] == '\0' || strlen(name) >= sizeof areas[0].name)
        return MM_CANNOT_MAP;
    snprintf(shm_name, sizeof shm_name, "/%s", name);
    fd = shm_open(shm_name, O_RDWR | O_CREAT, 0666);
    if (fd < 0)
        return MM_CANNOT_MAP;
    if (ftruncate(fd, AREA_SIZE) != 0) {
        close(fd);
        return MM_CANNOT_MAP;
    }
    p = mmap((void *)(0x20000000u + (uintptr_t)area_count * AREA_SIZE), AREA_SIZE,
             PROT_READ | PROT_WRITE, MAP_SHARED, fd, 0);
    if (p == MAP_FAILED || (uintptr_t)p + AREA_SIZE > 0x80000000u) {
        if (p != MAP_FAILED)
            munmap(p, AREA_SIZE);
        close(fd);
        return MM_CANNOT_MAP;
    }
    strcpy(areas[area_count].name, name);
    areas[area_count].addr = (uintptr_t)p;
    areas[area_count].fd = fd;
    area_count++;
    *addr = (int)(uintptr_t)p;
    *size = AREA_SIZE;
    return MM_OK;
}

/* Takes a shared or exclusive lock, or releases it, waiting at most timeout ms for it. */
int MMLock(int area, unsigned char lockNumber, unsigned char lockMode, int timeout)
{
    struct flock fl;
    struct timespec pause = {0, 1000000};
    int i, waited;

    for (i = 0; i < area_count && areas[i].addr != (uintptr_t)(unsigned int)area; i++)
        ;
    if (i == area_count)
        return MM_NOT_MAPPED;
    memset(&fl, 0, sizeof fl);
    fl.l_whence = SEEK_SET;
    fl.l_start = lockNumber;
    fl.l_len = 1;
    switch (lockMode) {
    case LOCK_EXCLUSIVE: fl.l_type = F_WRLCK; break;
    case LOCK_SHARED: fl.l_type = F_RDLCK; break;
    case LOCK_UNLOCK: fl.l_type = F_UNLCK; break;
    default: return MM_BAD_LOCK_MODE;
    }
    for (waited = 0; fcntl(areas[i].fd, F_SETLK, &fl) != 0; waited++) {
        if ((errno != EACCES && errno != EAGAIN) || waited >= timeout)
            return MM_LOCK_TIMEOUT;
        nanosleep(&pause, NULL);
    }
    return MM_OK;
}

/* Copies bytes from src to dest. One side is an area address, passed as a 32-bit Integer (so
   zero-extended here), the other the caller's variable. */
int MMCopy(uintptr_t src, uintptr_t dest, int bytes)
{
    memmove((void *)dest, (const void *)src, (size_t)bytes);
    return MM_OK;
}

/* The text for a code, in memory that the caller frees. */
char *MMTranslateErrorCode(int errorCode)
{
    char text[64];

    switch (errorCode) {
    case MM_OK: return strdup("MMLibrary: no error");
    case MM_ALREADY_MAPPED: return strdup("MMLibrary: the memory area is already mapped");
    case MM_CANNOT_MAP: return strdup("MMLibrary: the memory area cannot be mapped");
    case MM_NOT_MAPPED: return strdup("MMLibrary: no memory area is mapped at this address");
    case MM_BAD_LOCK_MODE: return strdup("MMLibrary: unknown lock mode");
    case MM_LOCK_TIMEOUT: return strdup("MMLibrary: the lock timed out");
    }
    snprintf(text, sizeof text, "MMLibrary: unknown error code 0x%08X", (unsigned int)errorCode);
    return strdup(text);
}
