/* Stand-in for the Windows file system's path rules under Mono on Linux.
 *
 * The programs name their files as Windows does ("C:\garrevex\vr", "C:\GarreVex\Acat.exe"):
 * backslashes as separators and names that differ only in case. Mono 6.8's MONO_IOMAP maps
 * backslashes only where a FileStream is opened, and folds no case, so File.Exists,
 * Directory.GetFiles and the renames miss the files that File.Create made. This preload
 * library, loaded into mono by the wrapper stubs/iomap/path/mono, gives every file call the
 * same reading: in a path that holds a backslash or a "C:/" drive folder, backslashes become
 * slashes, and a name that does not exist as written is matched without regard to case
 * against the names in its folder. Other paths pass through untouched.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <dirent.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/types.h>
#include <unistd.h>
#include <utime.h>
#include <sys/time.h>

#define REAL(name) static __typeof__(name) *real_##name; if (!real_##name) real_##name = dlsym(RTLD_NEXT, #name)

static int real_exists(const char *p) {
    REAL(lstat);
    struct stat st;
    return real_lstat(p, &st) == 0;
}

static DIR *real_open_dir(const char *p) {
    REAL(opendir);
    return real_opendir(p);
}

static int windowsish(const char *p) {
    return strchr(p, '\\') || strstr(p, "C:/") || strstr(p, "c:/");
}

/* Mono drops the drive letter of a program that it starts ("C:\\x\\y.cmd" becomes "/x/y.cmd").
 * Such a rooted path that is not there is read below the working folder's C:/ instead. */
static const char *undrive(const char *p, char *buf) {
    if (!p || p[0] != '/' || real_exists(p)) return p;
    char first[PATH_MAX];
    const char *end = strchr(p + 1, '/');
    size_t n = end ? (size_t)(end - p - 1) : strlen(p + 1);
    if (n == 0 || n >= sizeof first) return p;
    memcpy(first, p + 1, n); first[n] = 0;
    DIR *d = real_open_dir("C:");
    if (!d) return p;
    struct dirent *e; int found = 0;
    while ((e = readdir(d))) if (strcasecmp(e->d_name, first) == 0) { found = 1; break; }
    closedir(d);
    if (!found) return p;
    snprintf(buf, PATH_MAX, "C:%s", p);
    return buf;
}

/* Writes the mapped path into buf and returns it, or returns p when p is not Windows-ish. */
static const char *map(const char *p, char *buf) {
    static __thread char rooted[PATH_MAX];
    if (p && !windowsish(p)) p = undrive(p, rooted);
    if (!p || !windowsish(p)) return p;
    size_t n = 0;
    for (const char *s = p; *s && n < PATH_MAX - 1; s++) {
        char c = *s == '\\' ? '/' : *s;
        if (c == '/' && n > 0 && buf[n - 1] == '/') continue;
        buf[n++] = c;
    }
    buf[n] = 0;
    if (real_exists(buf)) return buf;
    /* Fold case one folder level at a time; stop at the first name that is not there. */
    char *start = buf[0] == '/' ? buf + 1 : buf;
    while (*start) {
        char *end = strchr(start, '/');
        if (end) *end = 0;
        if (!real_exists(buf)) {
            char saved = *start;
            const char *dir = ".";
            if (start > buf) { start[-1] = 0; dir = start - 1 == buf ? "/" : buf; }
            DIR *d = real_open_dir(dir);
            if (start > buf) start[-1] = '/';
            (void)saved;
            int found = 0;
            if (d) {
                struct dirent *e;
                while ((e = readdir(d))) {
                    if (strlen(e->d_name) == strlen(start) && strcasecmp(e->d_name, start) == 0) {
                        memcpy(start, e->d_name, strlen(start));
                        found = 1;
                        break;
                    }
                }
                closedir(d);
            }
            if (!found) { if (end) *end = '/'; break; }
        }
        if (!end) break;
        *end = '/';
        start = end + 1;
    }
    return buf;
}

#define ONE(ret, name, params, args)                      \
    ret name params {                                      \
        REAL(name);                                        \
        char b[PATH_MAX];                                  \
        path = map(path, b);                               \
        return real_##name args;                           \
    }

ONE(int, stat, (const char *path, struct stat *st), (path, st))
ONE(int, lstat, (const char *path, struct stat *st), (path, st))
ONE(int, stat64, (const char *path, struct stat64 *st), (path, st))
ONE(int, lstat64, (const char *path, struct stat64 *st), (path, st))
ONE(int, access, (const char *path, int mode), (path, mode))
ONE(int, chdir, (const char *path), (path))
ONE(int, chmod, (const char *path, mode_t mode), (path, mode))
ONE(int, mkdir, (const char *path, mode_t mode), (path, mode))
ONE(int, rmdir, (const char *path), (path))
ONE(int, unlink, (const char *path), (path))
ONE(DIR *, opendir, (const char *path), (path))
ONE(ssize_t, readlink, (const char *path, char *out, size_t size), (path, out, size))
ONE(char *, realpath, (const char *path, char *out), (path, out))
ONE(int, utime, (const char *path, const struct utimbuf *t), (path, t))
ONE(int, utimes, (const char *path, const struct timeval t[2]), (path, t))
ONE(int, truncate, (const char *path, off_t len), (path, len))
ONE(FILE *, fopen, (const char *path, const char *mode), (path, mode))
ONE(FILE *, fopen64, (const char *path, const char *mode), (path, mode))

#define TWO(name)                                          \
    int name(const char *from, const char *to) {           \
        REAL(name);                                        \
        char a[PATH_MAX], b[PATH_MAX];                     \
        return real_##name(map(from, a), map(to, b));      \
    }
TWO(rename)
TWO(link)
TWO(symlink)

#define OPEN(name)                                         \
    int name(const char *path, int flags, ...) {           \
        REAL(name);                                        \
        mode_t mode = 0;                                   \
        if (flags & (O_CREAT | O_TMPFILE)) {               \
            va_list ap; va_start(ap, flags);               \
            mode = va_arg(ap, int); va_end(ap);            \
        }                                                  \
        char b[PATH_MAX];                                  \
        return real_##name(map(path, b), flags, mode);     \
    }
/* The arguments that name a file by its Windows path are mapped too: Mono starts a program such as
 * "C:\\garrevex\\V8UPGN.exe" as "mono <that path>", and only a real path gives the started program
 * its own folder as its base, where the libraries beside it are found. */
int execve(const char *path, char *const argv[], char *const envp[]) {
    REAL(execve);
    char b[PATH_MAX];
    int n = 0;
    while (argv && argv[n]) n++;
    char **args = malloc((n + 1) * sizeof *args);
    char (*bufs)[PATH_MAX] = malloc((n + 1) * sizeof *bufs);
    if (!args || !bufs) return real_execve(map(path, b), argv, envp);
    for (int i = 0; i < n; i++) {
        const char *m = i > 0 ? map(argv[i], bufs[i]) : argv[i];
        args[i] = (char *)(m != argv[i] && real_exists(m) ? m : argv[i]);
    }
    args[n] = 0;
    int r = real_execve(map(path, b), args, envp);
    free(args);
    free(bufs);
    return r;
}

OPEN(open)
OPEN(open64)
