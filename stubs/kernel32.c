/* Stand-in for Windows' kernel32 on Linux: the three loader functions that the form calls
   (LoadLibrary, GetProcAddress, FreeLibrary), built as libkernel32.so beside the program's .exe.
   A failure sets the Windows error code in errno, which Mono hands to Marshal.GetLastWin32Error. */
#include <dlfcn.h>
#include <errno.h>
#include <limits.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

#define ERROR_MOD_NOT_FOUND 126
#define ERROR_PROC_NOT_FOUND 127

void *LoadLibrary(const char *file_name)
{
    void *handle = dlopen(file_name, RTLD_NOW);
    char path[PATH_MAX], cwd[PATH_MAX];

    /* Windows' search also looks in the current directory, which dlopen does not. */
    if (!handle && !strchr(file_name, '/') && getcwd(cwd, sizeof cwd)
        && snprintf(path, sizeof path, "%s/%s", cwd, file_name) < (int)sizeof path)
        handle = dlopen(path, RTLD_NOW);
    if (!handle)
        errno = ERROR_MOD_NOT_FOUND;
    return handle;
}

void *GetProcAddress(void *module, const char *proc_name)
{
    void *proc = dlsym(module, proc_name);

    if (!proc)
        errno = ERROR_PROC_NOT_FOUND;
    return proc;
}

int FreeLibrary(void *module)
{
    return dlclose(module) == 0;
}
