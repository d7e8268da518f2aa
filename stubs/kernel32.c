/* Stand-in for the two kernel32 functions that HotSpotForm declares (GetDriveTypeA and
 * GetDiskFreeSpaceExA), built as libkernel32.so so that Mono finds it for Lib "kernel32".
 * It answers from this machine's file systems. */
#include <sys/stat.h>
#include <sys/statvfs.h>

/* 1: the root does not exist; 3: a fixed drive, which every existing folder counts as here. */
int GetDriveTypeA(const char *root)
{
    struct stat st;
    return (root && stat(root, &st) == 0 && S_ISDIR(st.st_mode)) ? 3 : 1;
}

/* Fills the byte counts of the file system that holds path; 0 when the path can't be read. */
long long GetDiskFreeSpaceExA(const char *path, long long *avail, long long *total, long long *free_bytes)
{
    struct statvfs vfs;
    if (!path || statvfs(path, &vfs) != 0)
        return 0;
    *avail = (long long)vfs.f_bavail * vfs.f_frsize;
    *total = (long long)vfs.f_blocks * vfs.f_frsize;
    *free_bytes = (long long)vfs.f_bfree * vfs.f_frsize;
    return 1;
}
