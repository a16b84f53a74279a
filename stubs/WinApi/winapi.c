/*
 * STAND-IN for the three Windows DLL calls the programs make (user32 RegisterWindowMessage,
 * kernel32 GetDriveTypeA, mpr WNetGetConnectionA), which do not exist on Linux. Each does the
 * call's work here. Built by the build into libwinapi.so beside the programs; the <dllmap>
 * entries in each program's App.config send the calls to it.
 *
 * Setting: VETRO_REMOVABLE_DRIVES, a list of roots separated by ':' that GetDriveTypeA reports
 * as removable (the USB-drive stand-in is the root folder "/" holding the marker file V4520).
 */
#include <ctype.h>
#include <mntent.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <sys/vfs.h>

#define DRIVE_NO_ROOT_DIR 1
#define DRIVE_REMOVABLE 2
#define DRIVE_FIXED 3
#define DRIVE_REMOTE 4
#define DRIVE_CDROM 5
#define DRIVE_RAMDISK 6
#define ERROR_MORE_DATA 234
#define ERROR_NOT_CONNECTED 2250

/* RegisterWindowMessage: each distinct name (compared without case, as Windows does) gets its own
 * number from 0xC000 up, and the same name always the same number. The name arrives as UTF-16. */
#define MAX_MESSAGES (0xFFFF - 0xC000 + 1)
static char *message_names[MAX_MESSAGES];
static unsigned message_count;

unsigned RegisterWindowMessage(const uint16_t *name)
{
    char key[512];
    size_t n = 0;
    if (name == NULL || name[0] == 0)
        return 0;
    for (; name[n] != 0 && n < sizeof key - 1; n++)
        key[n] = (char)tolower(name[n] < 128 ? name[n] : '?');
    key[n] = 0;
    for (unsigned i = 0; i < message_count; i++)
        if (strcmp(message_names[i], key) == 0)
            return 0xC000 + i;
    if (message_count == MAX_MESSAGES || (message_names[message_count] = strdup(key)) == NULL)
        return 0;
    return 0xC000 + message_count++;
}

/* The root with Windows separators turned into '/'. */
static void unix_path(const char *root, char *path, size_t size)
{
    snprintf(path, size, "%s", root ? root : "");
    for (char *p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
}

static int is_remote(const struct statfs *fs)
{
    return fs->f_type == 0x6969 /* NFS */ || fs->f_type == 0x517B /* SMB */ ||
           fs->f_type == (long)0xFF534D42 /* CIFS */ || fs->f_type == (long)0xFE534D42 /* SMB2 */;
}

static int named_removable(const char *path)
{
    const char *list = getenv("VETRO_REMOVABLE_DRIVES");
    size_t len = strlen(path);
    while (len > 1 && path[len - 1] == '/')
        len--;
    for (const char *item = list; item && *item;) {
        const char *end = strchr(item, ':');
        size_t item_len = end ? (size_t)(end - item) : strlen(item);
        while (item_len > 1 && item[item_len - 1] == '/')
            item_len--;
        if (item_len == len && strncmp(item, path, len) == 0)
            return 1;
        item = end ? end + 1 : NULL;
    }
    return 0;
}

/* The machine's word: /sys/dev/block/<major>:<minor>/removable, or that of the whole disk. */
static int device_removable(dev_t dev)
{
    const char *forms[] = {"/sys/dev/block/%u:%u/removable", "/sys/dev/block/%u:%u/../removable"};
    for (int i = 0; i < 2; i++) {
        char file[96];
        snprintf(file, sizeof file, forms[i], major(dev), minor(dev));
        FILE *f = fopen(file, "r");
        if (f) {
            int c = fgetc(f);
            fclose(f);
            return c == '1';
        }
    }
    return 0;
}

int GetDriveTypeA(const char *root)
{
    char path[4096];
    struct stat st;
    struct statfs fs;
    unix_path(root, path, sizeof path);
    if (path[0] == 0 || stat(path, &st) != 0 || !S_ISDIR(st.st_mode) || statfs(path, &fs) != 0)
        return DRIVE_NO_ROOT_DIR;
    if (named_removable(path) || device_removable(st.st_dev))
        return DRIVE_REMOVABLE;
    if (is_remote(&fs))
        return DRIVE_REMOTE;
    if (fs.f_type == 0x9660 /* ISO 9660 */ || fs.f_type == 0x15013346 /* UDF */)
        return DRIVE_CDROM;
    if (fs.f_type == 0x01021994 /* tmpfs */ || fs.f_type == (long)0x858458F6 /* ramfs */)
        return DRIVE_RAMDISK;
    return DRIVE_FIXED;
}

/* WNetGetConnectionA: the remote name a network drive is connected to. For a drive that is not a
 * network connection it answers ERROR_NOT_CONNECTED and leaves the buffer as it was. */
int WNetGetConnectionA(const char *local, char *remote, int *length)
{
    char path[4096];
    struct statfs fs;
    int result = ERROR_NOT_CONNECTED;
    unix_path(local, path, sizeof path);
    if (path[0] == 0 || statfs(path, &fs) != 0 || !is_remote(&fs))
        return ERROR_NOT_CONNECTED;
    FILE *mounts = setmntent("/proc/self/mounts", "r");
    for (struct mntent *m; mounts && (m = getmntent(mounts)) != NULL;) {
        if (strcmp(m->mnt_dir, path) != 0)
            continue;
        int needed = (int)strlen(m->mnt_fsname) + 1;
        if (needed > *length) {
            *length = needed;
            result = ERROR_MORE_DATA;
        } else {
            memcpy(remote, m->mnt_fsname, needed);
            result = 0;
        }
    }
    if (mounts)
        endmntent(mounts);
    return result;
}
