/* Stand-in for Windows' setupapi.dll (the SetupDi* functions that env's CpuChipsetDetector
 * declares): a device information set holds this machine's PCI devices, read from
 * /sys/bus/pci/devices, each with an instance id in the Windows form
 * PCI\VEN_vvvv&DEV_dddd&SUBSYS_ssssvvvv&REV_rr\3&<domain><bus>&0&<devfn>.
 * Only the PCI enumerator exists here; the class GUID is left empty. Error codes go to errno,
 * where Mono's SetLastError reads them. SETUPAPI_PCI_DEVICES, when set, names another directory
 * laid out like /sys/bus/pci/devices (the tests use it). Built by Directory.Build.targets as
 * libsetupapi.so. */
#include <dirent.h>
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define ERROR_INVALID_HANDLE 6
#define ERROR_INSUFFICIENT_BUFFER 122
#define ERROR_NO_MORE_ITEMS 259
#define ERROR_INVALID_USER_BUFFER 1784

typedef struct { uint32_t cbSize; uint8_t ClassGuid[16]; uint32_t DevInst; uintptr_t Reserved; } SP_DEVINFO_DATA;
typedef struct { int count; char ids[][80]; } DEVINFO_SET;

static unsigned read_hex(const char *root, const char *dev, const char *name)
{
    char path[512], buf[32] = "0";
    snprintf(path, sizeof path, "%s/%s/%s", root, dev, name);
    FILE *f = fopen(path, "r");
    if (f) { if (!fgets(buf, sizeof buf, f)) buf[0] = 0; fclose(f); }
    return (unsigned)strtoul(buf, NULL, 16);
}

static int only_devices(const struct dirent *e) { return e->d_name[0] != '.'; }

DEVINFO_SET *SetupDiGetClassDevsW(const void *classGuid, const uint16_t *enumerator, void *hwndParent, uint32_t flags)
{
    struct dirent **list;
    const char *root = getenv("SETUPAPI_PCI_DEVICES") ? getenv("SETUPAPI_PCI_DEVICES") : "/sys/bus/pci/devices";
    int n = scandir(root, &list, only_devices, alphasort);
    if (n < 0) return (DEVINFO_SET *)(intptr_t)-1;
    DEVINFO_SET *set = malloc(sizeof *set + (size_t)n * sizeof set->ids[0]);
    set->count = n;
    for (int i = 0; i < n; i++) {
        const char *d = list[i]->d_name; /* domain:bus:device.function, e.g. 0000:00:1f.3 */
        unsigned dom = 0, bus = 0, slot = 0, fn = 0;
        sscanf(d, "%x:%x:%x.%x", &dom, &bus, &slot, &fn);
        snprintf(set->ids[i], sizeof set->ids[i], "PCI\\VEN_%04X&DEV_%04X&SUBSYS_%04X%04X&REV_%02X\\3&%04X%04X&0&%02X",
                 read_hex(root, d, "vendor"), read_hex(root, d, "device"), read_hex(root, d, "subsystem_device"),
                 read_hex(root, d, "subsystem_vendor"), read_hex(root, d, "revision"), dom, bus, (slot << 3) | fn);
        free(list[i]);
    }
    free(list);
    return set;
}

int SetupDiEnumDeviceInfo(DEVINFO_SET *set, uint32_t index, SP_DEVINFO_DATA *data)
{
    if (set == NULL || set == (DEVINFO_SET *)(intptr_t)-1) { errno = ERROR_INVALID_HANDLE; return 0; }
    if (data == NULL || data->cbSize != sizeof *data) { errno = ERROR_INVALID_USER_BUFFER; return 0; }
    if (index >= (uint32_t)set->count) { errno = ERROR_NO_MORE_ITEMS; return 0; }
    memset(data->ClassGuid, 0, sizeof data->ClassGuid);
    data->DevInst = index + 1;
    data->Reserved = (uintptr_t)set;
    return 1;
}

int SetupDiGetDeviceInstanceIdW(DEVINFO_SET *set, const SP_DEVINFO_DATA *data, uint16_t *id, uint32_t size, uint32_t *required)
{
    if (set == NULL || data == NULL || data->Reserved != (uintptr_t)set || data->DevInst < 1 || data->DevInst > (uint32_t)set->count) {
        errno = ERROR_INVALID_HANDLE; return 0;
    }
    const char *s = set->ids[data->DevInst - 1];
    uint32_t len = (uint32_t)strlen(s) + 1; /* counted in characters, with the terminating NUL */
    if (required) *required = len;
    if (id == NULL || size < len) { errno = ERROR_INSUFFICIENT_BUFFER; return 0; }
    for (uint32_t i = 0; i < len; i++) id[i] = (unsigned char)s[i];
    return 1;
}

int SetupDiDestroyDeviceInfoList(DEVINFO_SET *set)
{
    if (set == NULL || set == (DEVINFO_SET *)(intptr_t)-1) { errno = ERROR_INVALID_HANDLE; return 0; }
    free(set);
    return 1;
}
