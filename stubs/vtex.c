/*
 * Stand-in for the Source SDK's texture compiler, sourcesdk\bin\vtex.exe, which 004_VTEXGUI
 * drives and which is not rebuilt here. It only reports: its command line, then each .tga it was
 * handed (backslashes turned into slashes, a *.tga wildcard expanded), or that none matched.
 */
#include <glob.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

int main(int argc, char **argv)
{
    int i;
    size_t j;

    printf("vtex stand-in:");
    for (i = 1; i < argc; i++)
        printf(" %s", argv[i]);
    printf("\n");

    for (i = 1; i < argc; i++) {
        size_t length = strlen(argv[i]);
        char *path;
        glob_t found;

        if (length < 4 || strcmp(argv[i] + length - 4, ".tga") != 0)
            continue;
        path = strdup(argv[i]);
        for (j = 0; j < length; j++)
            if (path[j] == '\\')
                path[j] = '/';
        if (glob(path, 0, NULL, &found) == 0) {
            for (j = 0; j < found.gl_pathc; j++)
                printf("  texture: %s\n", found.gl_pathv[j]);
            globfree(&found);
        } else {
            printf("  no texture matches %s\n", path);
        }
        free(path);
    }
    return 0;
}
