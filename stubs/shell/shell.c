/* Stand-in for the shell's handling of web addresses, loaded with LD_PRELOAD. Mono's Process.Start
   of an address looks for the address as a program file (its fallback to xdg-open is never reached
   in this Mono), so a path that holds "://" is answered here as the xdg-open on PATH, and starting
   it starts xdg-open with the address. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

/* The address in a path such as "/folder/https://host/x", else NULL. */
static const char *address(const char *path)
{
    const char *p = path ? strstr(path, "://") : NULL;
    if (!p) return NULL;
    while (p > path && p[-1] != '/') p--;
    return p;
}

/* The xdg-open on PATH. */
static const char *handler(void)
{
    static char found[4096];
    char *path = getenv("PATH"), *copy, *dir, *save = NULL;
    if (!path) return NULL;
    copy = strdup(path);
    for (dir = strtok_r(copy, ":", &save); dir; dir = strtok_r(NULL, ":", &save)) {
        snprintf(found, sizeof found, "%s/xdg-open", dir);
        if (((int (*)(const char *, int))dlsym(RTLD_NEXT, "access"))(found, X_OK) == 0) {
            free(copy);
            return found;
        }
    }
    free(copy);
    return NULL;
}

int access(const char *path, int mode)
{
    const char *open;
    if (address(path) && (open = handler())) path = open;
    return ((int (*)(const char *, int))dlsym(RTLD_NEXT, "access"))(path, mode);
}

int stat(const char *path, struct stat *buf)
{
    const char *open;
    if (address(path) && (open = handler())) path = open;
    return ((int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat"))(path, buf);
}

int execve(const char *path, char *const argv[], char *const envp[])
{
    const char *url = address(path), *open = url ? handler() : NULL;
    if (url && open) {
        char *const args[] = { (char *)open, (char *)url, NULL };
        return ((int (*)(const char *, char *const[], char *const[]))dlsym(RTLD_NEXT, "execve"))(open, args, envp);
    }
    return ((int (*)(const char *, char *const[], char *const[]))dlsym(RTLD_NEXT, "execve"))(path, argv, envp);
}
