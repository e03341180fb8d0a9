/* Stand-in for the LZNV SDK library on Linux, built under the file name that the form loads
   (LZNV_DLL_v2.15.4899c.dll). Its export LZNV_Main_File_Compress encodes a file into a compressed
   file and decodes it back; zlib does the compression, in its gzip format. */
#include <iconv.h>
#include <stdint.h>
#include <stdio.h>
#include <zlib.h>

#define LZNV_MAXPATH 321
#define LZNV_COMMAND_ENCODE 1
#define LZNV_ERROR_SOURCE 1 /* the source can't be read */
#define LZNV_ERROR_TARGET 2 /* the target can't be written */
#define LZNV_ERROR_DATA 3   /* the source of a decode is not data that encode wrote */

/* 1320 bytes: the source path at offset 36 and the target path at 678, each UTF-16LE. */
typedef struct {
    uint8_t verbose, use_callback, cpu_priority_level, internal_verification;
    uint8_t encoding_method, command_to_execute, memory_level, reserved8;
    uint32_t file_adler32, reserved32;
    uint64_t reserved64;
    char password[12];
    uint16_t source_file_path[LZNV_MAXPATH];
    uint16_t target_file_path[LZNV_MAXPATH];
} LZNV_File_Command_Structure;

/* Converts a zero-terminated UTF-16LE path (cut off at LZNV_MAXPATH) to UTF-8 for fopen. */
static int utf8_path(const uint16_t *utf16, char *path, size_t size)
{
    size_t units = 0, left, out_left = size - 1, converted;
    char *in = (char *)utf16;
    iconv_t cd = iconv_open("UTF-8", "UTF-16LE");

    while (units < LZNV_MAXPATH && utf16[units])
        units++;
    left = units * 2;
    converted = iconv(cd, &in, &left, &path, &out_left);
    iconv_close(cd);
    *path = 0;
    return converted != (size_t)-1;
}

static int encode(const char *source, const char *target, int encoding_method)
{
    char buffer[65536];
    size_t n;
    int result = 0;
    FILE *in = fopen(source, "rb");
    gzFile out;

    if (!in)
        return LZNV_ERROR_SOURCE;
    /* Encoding method 0 only run-length encodes: zlib's Z_RLE strategy, "R" in the mode. */
    out = gzopen(target, encoding_method == 0 ? "wbR" : "wb");
    if (!out) {
        fclose(in);
        return LZNV_ERROR_TARGET;
    }
    while (!result && (n = fread(buffer, 1, sizeof buffer, in)) > 0)
        if (gzwrite(out, buffer, n) != (int)n)
            result = LZNV_ERROR_TARGET;
    if (!result && ferror(in))
        result = LZNV_ERROR_SOURCE;
    if (gzclose(out) != Z_OK && !result)
        result = LZNV_ERROR_TARGET;
    fclose(in);
    return result;
}

static int decode(const char *source, const char *target)
{
    char buffer[65536];
    int n, result = 0;
    gzFile in = gzopen(source, "rb");
    FILE *out;

    if (!in)
        return LZNV_ERROR_SOURCE;
    /* gzread would copy data that is not gzip as it is. */
    if (gzdirect(in)) {
        gzclose(in);
        return LZNV_ERROR_DATA;
    }
    out = fopen(target, "wb");
    if (!out) {
        gzclose(in);
        return LZNV_ERROR_TARGET;
    }
    while ((n = gzread(in, buffer, sizeof buffer)) > 0)
        if (fwrite(buffer, 1, n, out) != (size_t)n) {
            result = LZNV_ERROR_TARGET;
            break;
        }
    if (n < 0)
        result = LZNV_ERROR_DATA;
    if (fclose(out) != 0 && !result)
        result = LZNV_ERROR_TARGET;
    gzclose(in);
    return result;
}

int LZNV_Main_File_Compress(LZNV_File_Command_Structure *command)
{
    char source[LZNV_MAXPATH * 3 + 1], target[LZNV_MAXPATH * 3 + 1];

    if (!utf8_path(command->source_file_path, source, sizeof source))
        return LZNV_ERROR_SOURCE;
    if (!utf8_path(command->target_file_path, target, sizeof target))
        return LZNV_ERROR_TARGET;
    if (command->command_to_execute == LZNV_COMMAND_ENCODE)
        return encode(source, target, command->encoding_method);
    return decode(source, target);
}
