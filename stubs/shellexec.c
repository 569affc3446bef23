/* Stand-in for the desktop's URL handler (ShellExecute), preloaded into Mono by LD_PRELOAD.
   Debian's Mono 6.8 hands Process.Start(url) to no browser: its runtime looks the URL up as a
   program (in the working folder, then on PATH), and its fallback returns failure as soon as it
   has found xdg-open. This shim lets that lookup find any name that holds "://", and runs
   xdg-open from PATH with the URL in its place. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <fcntl.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

#define REAL(name) ((__typeof__(&name))dlsym(RTLD_NEXT, #name))

/* The URL inside a looked-up path such as "/usr/bin/https://host/page", or NULL. */
static const char *url_in(const char *path)
{
    const char *scheme = path ? strstr(path, "://") : NULL;
    if (!scheme)
        return NULL;
    while (scheme > path && scheme[-1] != '/')
        scheme--;
    return scheme;
}

/* xdg-open's full path, found on PATH. */
static const char *handler(void)
{
    static char found[4096];
    char *dirs = strdup(getenv("PATH") ? getenv("PATH") : "");
    found[0] = '\0';
    for (char *dir = strtok(dirs, ":"); dir && !found[0]; dir = strtok(NULL, ":")) {
        snprintf(found, sizeof found, "%s/xdg-open", dir);
        if (REAL(access)(found, X_OK) != 0)
            found[0] = '\0';
    }
    free(dirs);
    return found;
}

int access(const char *path, int mode)
{
    return REAL(access)(url_in(path) ? handler() : path, mode);
}

int stat(const char *path, struct stat *buf)
{
    return REAL(stat)(url_in(path) ? handler() : path, buf);
}

int open(const char *path, int flags, ...)
{
    mode_t mode = 0;
    if (flags & O_CREAT) {
        va_list args;
        va_start(args, flags);
        mode = va_arg(args, mode_t);
        va_end(args);
    }
    return REAL(open)(url_in(path) ? handler() : path, flags, mode);
}

int execve(const char *path, char *const argv[], char *const envp[])
{
    const char *url = url_in(path);
    if (!url)
        return REAL(execve)(path, argv, envp);
    char *const args[] = { "xdg-open", (char *)url, NULL };
    return REAL(execve)(handler(), args, envp);
}
