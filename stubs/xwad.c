/*
 * Stand-in for the Source SDK's WAD extractor, sourcesdk\bin\xwad.exe, doing its work in small:
 *   xwad.exe -BaseDir <game folder> -WadFile <file.wad> [-quiet]
 * writes each texture (miptex lump) of the WAD3 file as a 24-bit .tga under
 * <game folder>/materialsrc/<wad name>/, taking "\" as a path separator like Windows.
 */
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

static uint32_t u32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (uint32_t)p[3] << 24; }

static void unix_path(char *path)
{
    for (; *path; path++)
        if (*path == '\\')
            *path = '/';
}

static int make_folders(char *path)
{
    char *slash;
    for (slash = strchr(path + 1, '/'); slash; slash = strchr(slash + 1, '/')) {
        *slash = 0;
        if (mkdir(path, 0755) != 0 && errno != EEXIST)
            return -1;
        *slash = '/';
    }
    return mkdir(path, 0755) != 0 && errno != EEXIST ? -1 : 0;
}

int main(int argc, char **argv)
{
    char *base = NULL, *wad_path = NULL, *name, folder[4096], file[4200];
    unsigned char *wad;
    long size;
    uint32_t count, table, i;
    int written = 0;
    FILE *in;

    for (int a = 1; a + 1 < argc; a++) {
        if (strcmp(argv[a], "-BaseDir") == 0) base = argv[++a];
        else if (strcmp(argv[a], "-WadFile") == 0) wad_path = argv[++a];
    }
    if (!base || !wad_path) {
        fprintf(stderr, "usage: xwad.exe -BaseDir <folder> -WadFile <file.wad> [-quiet]\n");
        return 1;
    }
    unix_path(base);
    unix_path(wad_path);

    in = fopen(wad_path, "rb");
    if (!in || fseek(in, 0, SEEK_END) != 0 || (size = ftell(in)) < 12) {
        fprintf(stderr, "xwad: cannot read %s\n", wad_path);
        return 1;
    }
    wad = malloc((size_t)size);
    rewind(in);
    if (fread(wad, 1, (size_t)size, in) != (size_t)size || memcmp(wad, "WAD3", 4) != 0) {
        fprintf(stderr, "xwad: %s is not a WAD3 file\n", wad_path);
        return 1;
    }
    fclose(in);

    name = strrchr(wad_path, '/') ? strrchr(wad_path, '/') + 1 : wad_path;
    snprintf(folder, sizeof folder, "%s/materialsrc/%.*s", base,
             (int)(strlen(name) > 4 ? strlen(name) - 4 : strlen(name)), name);
    if (make_folders(folder) != 0) {
        fprintf(stderr, "xwad: cannot create %s\n", folder);
        return 1;
    }

    count = u32(wad + 4);
    table = u32(wad + 8);
    for (i = 0; i < count && table + (i + 1) * 32 <= (uint32_t)size; i++) {
        const unsigned char *entry = wad + table + i * 32, *tex, *pixels, *palette;
        uint32_t at = u32(entry), w, h, p, mip3;
        char lump[17];
        FILE *out;

        if (entry[12] != 0x43 || entry[13] != 0 || at + 40 > (uint32_t)size)
            continue;
        tex = wad + at;
        w = u32(tex + 16);
        h = u32(tex + 20);
        mip3 = u32(tex + 36) + (w / 8) * (h / 8);
        if (w == 0 || h == 0 || at + u32(tex + 24) + w * h > (uint32_t)size || at + mip3 + 2 + 768 > (uint32_t)size)
            continue;
        pixels = tex + u32(tex + 24);
        palette = tex + mip3 + 2;
        memcpy(lump, entry + 16, 16);
        lump[16] = 0;

        snprintf(file, sizeof file, "%s/%s.tga", folder, lump);
        out = fopen(file, "wb");
        if (!out)
            continue;
        unsigned char header[18] = {0, 0, 2};
        header[12] = w & 255; header[13] = w >> 8;
        header[14] = h & 255; header[15] = h >> 8;
        header[16] = 24;
        header[17] = 0x20; /* rows run top to bottom */
        fwrite(header, 1, 18, out);
        for (p = 0; p < w * h; p++) {
            const unsigned char *rgb = palette + pixels[p] * 3;
            unsigned char bgr[3] = {rgb[2], rgb[1], rgb[0]};
            fwrite(bgr, 1, 3, out);
        }
        fclose(out);
        printf("xwad stand-in: %s\n", file);
        written++;
    }
    printf("xwad stand-in: %d texture(s) from %s\n", written, wad_path);
    free(wad);
    return 0;
}
