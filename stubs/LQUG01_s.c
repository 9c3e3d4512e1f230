/* Stand-in for the USB-to-GPIB adapter library LQUG01_s.dll, the instruments on its bus and
 * kernel32's Sleep. It is not the adapter: the bus is the folder named by the environment variable
 * UG01_BUS (it existing means the adapter is plugged in), and each instrument is a subfolder named
 * by its decimal GPIB address. A command written to an instrument is appended to the file "log" in
 * its folder; a query makes the file named exactly as the query the pending reply.
 * Mono binds the ordinals (#nnn) to these functions through dllmap in stubs/LQUG01_s.config. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>

#define ADDRESSES 31

static char *pending[ADDRESSES]; /* reply bytes waiting for a read, per address */
static long pendinglen[ADDRESSES];

static char *text(const char *s, long n)
{
    char *r = malloc(n + 1);
    memcpy(r, s, n);
    r[n] = 0;
    return r;
}

static int isdir(const char *path)
{
    struct stat st;
    return path && stat(path, &st) == 0 && S_ISDIR(st.st_mode);
}

/* Whether there is an instrument at that address; its folder is written to dir. */
static int instrument(int address, char *dir, size_t size)
{
    const char *bus = getenv("UG01_BUS");
    if (!bus || address < 0 || address >= ADDRESSES) return 0;
    snprintf(dir, size, "%s/%d", bus, address);
    return isdir(dir);
}

static void drop(int address)
{
    free(pending[address]);
    pending[address] = NULL;
}

static void logline(const char *dir, const char *line)
{
    char path[4096];
    snprintf(path, sizeof path, "%s/log", dir);
    FILE *f = fopen(path, "a");
    if (f) { fprintf(f, "%s\n", line); fclose(f); }
}

double GetFWVersion(void)
{
    return isdir(getenv("UG01_BUS")) ? 1.0 : 0.0;
}

char *Gfind(void)
{
    char dir[4096], found[ADDRESSES + 1];
    int n = 0;
    if (!isdir(getenv("UG01_BUS"))) return text(".", 1);
    for (int address = 0; address < ADDRESSES; address++)
        if (instrument(address, dir, sizeof dir)) found[n++] = (char)(48 + address);
    found[n++] = '/';
    return text(found, n);
}

int Gwrite(int address, const char *command)
{
    char dir[4096], path[8192];
    if (!instrument(address, dir, sizeof dir)) return -1;
    logline(dir, command);
    if (strchr(command, '?')) {
        drop(address);
        snprintf(path, sizeof path, "%s/%s", dir, command);
        FILE *f = fopen(path, "rb");
        if (f) {
            fseek(f, 0, SEEK_END);
            pendinglen[address] = ftell(f);
            rewind(f);
            pending[address] = malloc(pendinglen[address] + 1);
            pendinglen[address] = fread(pending[address], 1, pendinglen[address], f);
            fclose(f);
        }
    }
    return 0;
}

char *Gread(int address)
{
    char dir[4096];
    if (!instrument(address, dir, sizeof dir)) return text("-1", 2);
    if (!pending[address]) return text("\n", 1);
    char *reply = text(pending[address], pendinglen[address]);
    drop(address);
    return reply;
}

char *Gquery(int address, const char *query)
{
    if (Gwrite(address, query) != 0) return text("-1", 2);
    return Gread(address);
}

int Ginit(int address)
{
    char dir[4096];
    if (!instrument(address, dir, sizeof dir)) return -1;
    drop(address);
    logline(dir, "(init)");
    return 0;
}

int Gfilesave(int address, unsigned char mode, const char *filename)
{
    char dir[4096];
    (void)mode;
    if (!instrument(address, dir, sizeof dir) || !pending[address]) return -1;
    FILE *f = fopen(filename, "wb");
    if (!f) return -1;
    int ok = fwrite(pending[address], 1, pendinglen[address], f) == (size_t)pendinglen[address];
    ok = fclose(f) == 0 && ok;
    drop(address);
    return ok ? 0 : -1;
}

void Sleep(unsigned int milliseconds)
{
    struct timespec t = { milliseconds / 1000, (milliseconds % 1000) * 1000000L };
    nanosleep(&t, NULL);
}
