/* Stand-in for the Windows CE power API in Coredll.dll: GetSystemPowerStatusEx, which the program
 * calls through a VB Declare to show the battery level. Built as libcoredll.so and reached through
 * Mono's <dllmap dll="Coredll.dll" target="libcoredll.so"/>. It reads the first battery and the
 * mains adapter from /sys/class/power_supply; with no battery it reports "on AC, battery unknown"
 * (BatteryLifePercent 255). */
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

/* Same layout as the program's SYSTEM_POWER_STATUS_EX (sequential, natural alignment, 24 bytes). */
typedef struct {
    unsigned char BackupBatteryLifePercent;
    unsigned char ACLineStatus;          /* 0 offline, 1 online, 255 unknown */
    unsigned char BatteryLifePercent;    /* 0-100, 255 unknown */
    unsigned char Reserved1;             /* BatteryFlag in the device API */
    int BatteryLifeTime;                 /* seconds, -1 unknown */
    int BatteryFullLifeTime;
    unsigned char Reserved2;
    unsigned char Reserved3;
    int BackupBatteryLifeTime;
    int BackupBatteryFullLifeTime;
} SYSTEM_POWER_STATUS_EX;

static const char *power_dir(void)
{
    return "/sys/class/power_supply";
}

/* Reads a small text file into buf; returns 1 on success. */
static int read_text(const char *dir, const char *name, char *buf, size_t size)
{
    char path[512];
    FILE *f;
    size_t n;
    snprintf(path, sizeof path, "%s/%s/%s", power_dir(), dir, name);
    f = fopen(path, "r");
    if (!f) return 0;
    n = fread(buf, 1, size - 1, f);
    fclose(f);
    buf[n] = '\0';
    while (n > 0 && (buf[n - 1] == '\n' || buf[n - 1] == ' ')) buf[--n] = '\0';
    return n > 0;
}

int GetSystemPowerStatusEx(SYSTEM_POWER_STATUS_EX *status, int fUpdate)
{
    DIR *d;
    struct dirent *e;
    char type[32], value[32];
    int battery = -1, ac = -1, charging = 0, n;

    (void)fUpdate; /* every call reads the values afresh */
    if (!status) return 0;
    memset(status, 0, sizeof *status);
    d = opendir(power_dir());
    if (d) {
        while ((e = readdir(d)) != NULL) {
            if (e->d_name[0] == '.' || !read_text(e->d_name, "type", type, sizeof type)) continue;
            if (strcmp(type, "Battery") == 0 && battery < 0 &&
                read_text(e->d_name, "capacity", value, sizeof value) && sscanf(value, "%d", &n) == 1) {
                battery = n < 0 ? 0 : n > 100 ? 100 : n;
                if (read_text(e->d_name, "status", value, sizeof value) && strcmp(value, "Charging") == 0)
                    charging = 1;
            } else if (strcmp(type, "Mains") == 0 &&
                       read_text(e->d_name, "online", value, sizeof value) && sscanf(value, "%d", &n) == 1) {
                if (n) ac = 1; else if (ac < 0) ac = 0;
            }
        }
        closedir(d);
    }
    if (battery < 0) {                 /* no battery: a desktop on mains power */
        status->ACLineStatus = 1;
        status->BatteryLifePercent = 255;
        status->Reserved1 = 0x80;        /* no system battery */
    } else {
        status->ACLineStatus = ac < 0 ? 255 : (unsigned char)ac;
        status->BatteryLifePercent = (unsigned char)battery;
        status->Reserved1 = (unsigned char)((battery < 5 ? 0x04 : battery < 33 ? 0x02 : 0x01) | (charging ? 0x08 : 0));
    }
    status->BatteryLifeTime = -1;
    status->BatteryFullLifeTime = -1;
    status->BackupBatteryLifePercent = 255;
    status->BackupBatteryLifeTime = -1;
    status->BackupBatteryFullLifeTime = -1;
    return 1;
}
