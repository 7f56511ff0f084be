/* Stand-in for MakeSureDirectoryPathExists of Windows' imagehlp.dll, which Mono cannot load.
 * Mono finds it through the dllmap in src/App.config; src/CharsReplacer.vbproj builds it on Linux.
 * Creates every folder of the path up to its last separator ('\' or '/') and returns non-zero
 * on success. */
#include <errno.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

long MakeSureDirectoryPathExists(const char *path)
{
    char *dir = strdup(path);
    long ok = 1;
    for (char *p = dir + 1; *p && ok; p++) {
        if (*p == '\\' || *p == '/') {
            *p = '\0';
            ok = mkdir(dir, 0777) == 0 || errno == EEXIST;
            *p = '/';
        }
    }
    free(dir);
    return ok;
}
