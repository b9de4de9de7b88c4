/*
 * Stand-in for the Pocket PC host: the two calls of coredll.dll, the device's system library,
 * that the program makes through Declare (modFolders.SHGetSpecialFolderPath and
 * DeviceID.KernelIoControl). Built by src/calromex.vbproj into libcoredll.so, the name under
 * which Mono finds "coredll.dll". The last error is returned in errno, which Mono reads for
 * Declare functions.
 */
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define CSIDL_PERSONAL 0x05
#define FILE_DEVICE_HAL 0x101
#define IOCTL_HAL_GET_DEVICEID ((FILE_DEVICE_HAL << 16) | (21 << 2))
#define ERROR_NOT_SUPPORTED 50
#define ERROR_INSUFFICIENT_BUFFER 122
/* The caller's buffer is a String of this many characters. */
#define PATH_CHARS 80

/* The documents folder for CSIDL_PERSONAL; any other folder is not known here. */
int SHGetSpecialFolderPath(int hwndOwner, char *lpszPath, int nFolder, int fCreate)
{
    const char *home = getenv("HOME");

    if (nFolder != CSIDL_PERSONAL || home == NULL || strlen(home) >= PATH_CHARS)
        return 0;
    strcpy(lpszPath, home);
    return 1;
}

/* The machine's id, as 16 bytes read from its 32 hex digits. */
static int machine_id(unsigned char *id)
{
    static const char *files[] = { "/etc/machine-id", "/var/lib/dbus/machine-id" };
    unsigned int byte;
    size_t f;
    int i;

    for (f = 0; f < sizeof files / sizeof files[0]; f++) {
        FILE *fp = fopen(files[f], "r");
        if (fp == NULL)
            continue;
        for (i = 0; i < 16 && fscanf(fp, "%2x", &byte) == 1; i++)
            id[i] = (unsigned char)byte;
        fclose(fp);
        if (i == 16)
            return 1;
    }
    return 0;
}

static void put32(unsigned char *p, int value)
{
    memcpy(p, &value, 4);
}

/*
 * IOCTL_HAL_GET_DEVICEID fills a DEVICE_ID block: its size, then the offset and length of the
 * preset id, then the offset and length of the platform id, then both ids. A buffer that is too
 * small gets the needed size in its first four bytes.
 */
int KernelIoControl(int dwIoControlCode, void *lpInBuf, int nInBufSize, unsigned char *lpOutBuf,
                    int nOutBufSize, int *lpBytesReturned)
{
    const int header = 20, half = 8, needed = header + 2 * half;
    unsigned char id[16];

    if (dwIoControlCode != IOCTL_HAL_GET_DEVICEID || !machine_id(id)) {
        errno = ERROR_NOT_SUPPORTED;
        return 0;
    }
    if (nOutBufSize < needed) {
        if (nOutBufSize >= 4)
            put32(lpOutBuf, needed);
        errno = ERROR_INSUFFICIENT_BUFFER;
        return 0;
    }
    put32(lpOutBuf, needed);
    put32(lpOutBuf + 4, header);
    put32(lpOutBuf + 8, half);
    put32(lpOutBuf + 12, header + half);
    put32(lpOutBuf + 16, half);
    memcpy(lpOutBuf + header, id, sizeof id);
    if (lpBytesReturned != NULL)
        *lpBytesReturned = needed;
    return 1;
}
