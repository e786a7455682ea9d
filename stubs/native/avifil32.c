/*
 * Stand-in for Windows' avifil32.dll (Video for Windows AVIFile), built for Mono, which maps
 * AlneNix's DllImport("avifil32.dll") here (AlneNix.dll.config). It writes and reads real AVI
 * (RIFF) files with only the calls AlneNix makes: open/create a file, get/create streams, set a
 * stream's format, write samples, read samples, stream length and info, release.
 * An opened file's samples stay in the file until they are read; new samples are kept in memory.
 * On the last release of a file opened for writing with changes, new samples that were only
 * appended to a file laid out as this one writes them (movi, then idx1 last) go on at its end;
 * otherwise the whole file is written out again (hdrl, movi, idx1), samples in the order written.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define AVIERR_OK 0
#define AVIERR_BADFORMAT 0x80044066u
#define AVIERR_MEMORY 0x80044067u
#define AVIERR_BADPARAM 0x8004406Au
#define AVIERR_FILEREAD 0x8004406Du
#define AVIERR_FILEWRITE 0x8004406Eu
#define AVIERR_FILEOPEN 0x8004406Fu
#define AVIERR_READONLY 0x80044072u
#define AVIERR_NODATA 0x80044073u
#define AVIERR_BUFFERTOOSMALL 0x80044074u

#define OF_WRITE 0x1
#define OF_READWRITE 0x2
#define OF_CREATE 0x1000
#define AVIIF_LIST 0x1
#define AVIIF_KEYFRAME 0x10
#define MAX_STREAMS 16

#pragma pack(push, 1)
typedef struct {
    uint32_t fccType, fccHandler, dwFlags, dwCaps;
    uint16_t wPriority, wLanguage;
    uint32_t dwScale, dwRate, dwStart, dwLength, dwInitialFrames, dwSuggestedBufferSize;
    int32_t dwQuality;
    uint32_t dwSampleSize;
    int32_t left, top, right, bottom;
    uint32_t dwEditCount, dwFormatChangeCount;
    uint16_t szName[64];
} AVISTREAMINFOW;
#pragma pack(pop)

typedef struct {
    long offset;      /* data offset in the opened file, when data is NULL */
    uint32_t size;
    uint32_t flags;
    uint64_t seq;     /* order of writing, across streams */
    uint8_t *data;
} Sample;

struct AviFile;

typedef struct {
    struct AviFile *file;
    int index;
    long strh;        /* offset of the opened file's strh data */
    AVISTREAMINFOW info;
    uint8_t *format;
    int formatSize;
    Sample *samples;
    int count, cap;
    uint64_t bytes;
} AviStream;

typedef struct AviFile {
    char *path;
    FILE *src;
    int writable, dirty, refs;
    uint64_t nextSeq;
    AviStream *streams[MAX_STREAMS];
    int nstreams;
    /* the opened file's layout, and whether new samples can go on at its end */
    int appendOnly;
    long avih, moviSize, movi, idx1, riffEnd;
    uint32_t idx1Size;
    int opened[MAX_STREAMS];
} AviFile;

static uint32_t fcc(const char *s) { return (uint32_t)s[0] | (uint32_t)s[1] << 8 | (uint32_t)s[2] << 16 | (uint32_t)s[3] << 24; }

static uint32_t rd32(FILE *f) { uint8_t b[4] = {0}; if (fread(b, 1, 4, f) != 4) return 0; return b[0] | b[1] << 8 | b[2] << 16 | (uint32_t)b[3] << 24; }

static AviStream *new_stream(AviFile *af)
{
    if (af->nstreams >= MAX_STREAMS) return NULL;
    AviStream *s = calloc(1, sizeof(AviStream));
    s->file = af;
    s->index = af->nstreams;
    af->streams[af->nstreams++] = s;
    return s;
}

static int add_sample(AviStream *s, long offset, uint32_t size, uint32_t flags, uint8_t *data)
{
    if (s->count == s->cap) {
        int cap = s->cap ? s->cap * 2 : 64;
        Sample *n = realloc(s->samples, cap * sizeof(Sample));
        if (!n) return 0;
        s->samples = n;
        s->cap = cap;
    }
    Sample *p = &s->samples[s->count++];
    p->offset = offset;
    p->size = size;
    p->flags = flags;
    p->data = data;
    p->seq = s->file->nextSeq++;
    s->bytes += size;
    return 1;
}

static uint32_t stream_length(AviStream *s)
{
    return s->info.dwSampleSize ? (uint32_t)(s->bytes / s->info.dwSampleSize) : (uint32_t)s->count;
}

static void free_file(AviFile *af)
{
    for (int i = 0; i < af->nstreams; i++) {
        AviStream *s = af->streams[i];
        for (int j = 0; j < s->count; j++) free(s->samples[j].data);
        free(s->samples);
        free(s->format);
        free(s);
    }
    if (af->src) fclose(af->src);
    free(af->path);
    free(af);
}

/* Reads the stream headers and the movi chunks of an AVI file; idx1 supplies key frame flags. */
static int parse(AviFile *af)
{
    FILE *f = af->src;
    if (rd32(f) != fcc("RIFF")) return 0;
    long riffEnd = (long)rd32(f) + 8;
    if (rd32(f) != fcc("AVI ")) return 0;
    AviStream *cur = NULL;
    long pos = 12, idx1 = -1, idx1Size = 0, moviEnd = -1;
    int relative = -1;
    long listEnds[8];
    int depth = 0;
    while (pos + 8 <= riffEnd) {
        if (fseek(f, pos, SEEK_SET) != 0) break;
        uint32_t id = rd32(f), size = rd32(f);
        if (feof(f)) break;
        if (id == fcc("LIST")) {
            uint32_t type = rd32(f);
            if (type == fcc("strl")) cur = new_stream(af);
            if (type == fcc("movi")) { af->moviSize = pos + 4; af->movi = pos + 8; moviEnd = pos + 8 + size; }
            if (depth < 8) listEnds[depth++] = pos + 8 + size + (size & 1);
            pos += 12;
        } else {
            long data = pos + 8;
            if (id == fcc("avih")) af->avih = data;
            if (id == fcc("strh") && cur) {
                cur->strh = data;
                uint8_t b[56] = {0};
                fread(b, 1, size < 56 ? size : 56, f);
                uint32_t *u = (uint32_t *)b;
                cur->info.fccType = u[0]; cur->info.fccHandler = u[1]; cur->info.dwFlags = u[2];
                memcpy(&cur->info.wPriority, b + 12, 4);
                cur->info.dwInitialFrames = u[4]; cur->info.dwScale = u[5]; cur->info.dwRate = u[6];
                cur->info.dwStart = u[7]; cur->info.dwSuggestedBufferSize = u[9];
                cur->info.dwQuality = (int32_t)u[10]; cur->info.dwSampleSize = u[11];
                int16_t r[4];
                memcpy(r, b + 48, 8);
                cur->info.left = r[0]; cur->info.top = r[1]; cur->info.right = r[2]; cur->info.bottom = r[3];
            } else if (id == fcc("strf") && cur) {
                cur->format = malloc(size ? size : 1);
                cur->formatSize = (int)fread(cur->format, 1, size, f);
            } else if (id == fcc("strn") && cur) {
                char name[64] = {0};
                fread(name, 1, size < 63 ? size : 63, f);
                for (int i = 0; i < 64 && name[i]; i++) cur->info.szName[i] = (uint8_t)name[i];
            } else if (id == fcc("idx1")) {
                idx1 = data;
                idx1Size = size;
                af->idx1 = pos;
                af->idx1Size = size;
            } else {
                char c0 = (char)(id & 0xff), c1 = (char)(id >> 8 & 0xff);
                if (c0 >= '0' && c0 <= '9' && c1 >= '0' && c1 <= '9' && (id >> 16 & 0xffff) != ('i' | 'x' << 8)) {
                    int n = (c0 - '0') * 10 + (c1 - '0');
                    if (n < af->nstreams) add_sample(af->streams[n], data, size, 0, NULL);
                }
            }
            pos = data + size + (size & 1);
        }
        while (depth > 0 && pos >= listEnds[depth - 1]) depth--;
    }
    if (idx1 >= 0) {
        int next[MAX_STREAMS] = {0};
        fseek(f, idx1, SEEK_SET);
        for (long i = 0; i < idx1Size / 16; i++) {
            uint32_t id = rd32(f), flags = rd32(f), off = rd32(f);
            rd32(f);
            char c0 = (char)(id & 0xff), c1 = (char)(id >> 8 & 0xff);
            if ((flags & AVIIF_LIST) || c0 < '0' || c0 > '9' || c1 < '0' || c1 > '9') continue;
            int n = (c0 - '0') * 10 + (c1 - '0');
            if (n < af->nstreams && next[n] < af->streams[n]->count) {
                Sample *p = &af->streams[n]->samples[next[n]++];
                p->flags = flags;
                if (relative < 0) relative = (long)off + af->movi + 8 == p->offset;
            }
        }
    } else {
        for (int i = 0; i < af->nstreams; i++)
            for (int j = 0; j < af->streams[i]->count; j++) af->streams[i]->samples[j].flags = AVIIF_KEYFRAME;
    }
    /* the order of writing is the order in the file */
    for (int i = 0; i < af->nstreams; i++)
        for (int j = 0; j < af->streams[i]->count; j++) af->streams[i]->samples[j].seq = (uint64_t)af->streams[i]->samples[j].offset;
    af->nextSeq = (uint64_t)riffEnd;
    fseek(f, 0, SEEK_END);
    af->riffEnd = riffEnd;
    af->appendOnly = relative != 0 && idx1 >= 0 && af->movi > 0 && moviEnd == af->idx1
        && af->idx1 + 8 + (long)af->idx1Size == riffEnd && ftell(f) == riffEnd && !(af->idx1Size & 1);
    for (int i = 0; i < af->nstreams; i++) af->opened[i] = af->streams[i]->count;
    return 1;
}

static void wr32(FILE *f, uint32_t v) { uint8_t b[4] = {v & 0xff, v >> 8 & 0xff, v >> 16 & 0xff, v >> 24}; fwrite(b, 1, 4, f); }
static void wr16(FILE *f, uint16_t v) { uint8_t b[2] = {v & 0xff, v >> 8}; fwrite(b, 1, 2, f); }

static void patch32(FILE *f, long at, uint32_t v) { long here = ftell(f); fseek(f, at, SEEK_SET); wr32(f, v); fseek(f, here, SEEK_SET); }

static int cmp_seq(const void *a, const void *b)
{
    uint64_t x = (*(Sample *const *)a)->seq, y = (*(Sample *const *)b)->seq;
    return x < y ? -1 : x > y;
}

static void chunk_id(AviStream *s, char *id)
{
    id[0] = (char)('0' + s->index / 10);
    id[1] = (char)('0' + s->index % 10);
    if (s->info.fccType == fcc("vids")) memcpy(id + 2, "dc", 2);
    else if (s->info.fccType == fcc("auds")) memcpy(id + 2, "wb", 2);
    else memcpy(id + 2, "tx", 2);
}

/* Writes the new samples over the old idx1, then idx1 with them, and sets the sizes and lengths. */
static int append(AviFile *af)
{
    FILE *f = fopen(af->path, "r+b");
    if (!f) return 0;
    uint8_t *idx = malloc(af->idx1Size ? af->idx1Size : 1);
    int ok = fseek(f, af->idx1 + 8, SEEK_SET) == 0 && fread(idx, 1, af->idx1Size, f) == af->idx1Size;
    int total = 0;
    for (int i = 0; i < af->nstreams; i++) total += af->streams[i]->count - af->opened[i];
    Sample **order = malloc((total ? total : 1) * sizeof(Sample *));
    AviStream **owner = malloc((total ? total : 1) * sizeof(AviStream *));
    uint32_t *offsets = malloc((total ? total : 1) * sizeof(uint32_t));
    int k = 0;
    for (int i = 0; i < af->nstreams; i++)
        for (int j = af->opened[i]; j < af->streams[i]->count; j++) order[k++] = &af->streams[i]->samples[j];
    qsort(order, total, sizeof(Sample *), cmp_seq);
    for (k = 0; k < total; k++)
        for (int i = 0; i < af->nstreams; i++)
            if (order[k] >= af->streams[i]->samples && order[k] < af->streams[i]->samples + af->streams[i]->count) owner[k] = af->streams[i];
    fseek(f, af->idx1, SEEK_SET);
    for (k = 0; k < total && ok; k++) {
        char id[4];
        chunk_id(owner[k], id);
        offsets[k] = (uint32_t)(ftell(f) - af->movi);
        fwrite(id, 1, 4, f); wr32(f, order[k]->size); fwrite(order[k]->data, 1, order[k]->size, f);
        if (order[k]->size & 1) fputc(0, f);
    }
    long idx1 = ftell(f);
    fwrite("idx1", 1, 4, f); wr32(f, af->idx1Size + (uint32_t)total * 16); fwrite(idx, 1, af->idx1Size, f);
    for (k = 0; k < total; k++) {
        char id[4];
        chunk_id(owner[k], id);
        fwrite(id, 1, 4, f); wr32(f, order[k]->flags); wr32(f, offsets[k]); wr32(f, order[k]->size);
    }
    patch32(f, 4, (uint32_t)(ftell(f) - 8));
    patch32(f, af->moviSize, (uint32_t)(idx1 - af->moviSize - 4));
    int video = 0;
    for (int i = 0; i < af->nstreams; i++) {
        AviStream *s = af->streams[i];
        if (s->strh) patch32(f, s->strh + 32, stream_length(s));
        if (af->avih && s->info.fccType == fcc("vids") && !video++) patch32(f, af->avih + 16, (uint32_t)s->count);
    }
    free(idx);
    free(order);
    free(owner);
    free(offsets);
    ok = ok && !ferror(f);
    return (fclose(f) == 0) && ok;
}

static int save(AviFile *af)
{
    size_t tl = strlen(af->path) + 6;
    char *tmp = malloc(tl);
    snprintf(tmp, tl, "%s.tmp~", af->path);
    FILE *f = fopen(tmp, "wb");
    if (!f) { free(tmp); return 0; }
    AviStream *video = NULL;
    int total = 0;
    uint32_t maxSample = 0;
    for (int i = 0; i < af->nstreams; i++) {
        AviStream *s = af->streams[i];
        if (!video && s->info.fccType == fcc("vids")) video = s;
        total += s->count;
        for (int j = 0; j < s->count; j++) if (s->samples[j].size > maxSample) maxSample = s->samples[j].size;
    }
    fwrite("RIFF", 1, 4, f); wr32(f, 0); fwrite("AVI ", 1, 4, f);
    fwrite("LIST", 1, 4, f); long hdrlSize = ftell(f); wr32(f, 0); fwrite("hdrl", 1, 4, f);
    fwrite("avih", 1, 4, f); wr32(f, 56);
    wr32(f, video && video->info.dwRate ? (uint32_t)(1000000.0 * video->info.dwScale / video->info.dwRate) : 0);
    wr32(f, 0); wr32(f, 0); wr32(f, 0x10 /* AVIF_HASINDEX */);
    wr32(f, video ? (uint32_t)video->count : 0); wr32(f, 0); wr32(f, (uint32_t)af->nstreams); wr32(f, maxSample);
    wr32(f, video ? (uint32_t)(video->info.right - video->info.left) : 0);
    wr32(f, video ? (uint32_t)(video->info.bottom - video->info.top) : 0);
    for (int i = 0; i < 4; i++) wr32(f, 0);
    for (int i = 0; i < af->nstreams; i++) {
        AviStream *s = af->streams[i];
        uint32_t sug = 0;
        for (int j = 0; j < s->count; j++) if (s->samples[j].size > sug) sug = s->samples[j].size;
        char name[65] = {0};
        int nl = 0;
        while (nl < 64 && s->info.szName[nl]) { name[nl] = (char)s->info.szName[nl]; nl++; }
        uint32_t strnSize = nl ? (uint32_t)nl + 1 : 0;
        uint32_t fs = (uint32_t)s->formatSize;
        fwrite("LIST", 1, 4, f);
        wr32(f, 4 + 8 + 56 + 8 + fs + (fs & 1) + (strnSize ? 8 + strnSize + (strnSize & 1) : 0));
        fwrite("strl", 1, 4, f);
        fwrite("strh", 1, 4, f); wr32(f, 56);
        wr32(f, s->info.fccType); wr32(f, s->info.fccHandler); wr32(f, s->info.dwFlags);
        wr16(f, s->info.wPriority); wr16(f, s->info.wLanguage); wr32(f, s->info.dwInitialFrames);
        wr32(f, s->info.dwScale); wr32(f, s->info.dwRate); wr32(f, s->info.dwStart); wr32(f, stream_length(s));
        wr32(f, sug > s->info.dwSuggestedBufferSize ? sug : s->info.dwSuggestedBufferSize);
        wr32(f, (uint32_t)s->info.dwQuality); wr32(f, s->info.dwSampleSize);
        wr16(f, (uint16_t)s->info.left); wr16(f, (uint16_t)s->info.top); wr16(f, (uint16_t)s->info.right); wr16(f, (uint16_t)s->info.bottom);
        fwrite("strf", 1, 4, f); wr32(f, fs);
        if (fs) fwrite(s->format, 1, fs, f);
        if (fs & 1) fputc(0, f);
        if (strnSize) {
            fwrite("strn", 1, 4, f); wr32(f, strnSize); fwrite(name, 1, strnSize, f);
            if (strnSize & 1) fputc(0, f);
        }
    }
    patch32(f, hdrlSize, (uint32_t)(ftell(f) - hdrlSize - 4));

    Sample **order = malloc((total ? total : 1) * sizeof(Sample *));
    AviStream **owner = malloc((total ? total : 1) * sizeof(AviStream *));
    int k = 0;
    for (int i = 0; i < af->nstreams; i++)
        for (int j = 0; j < af->streams[i]->count; j++) order[k++] = &af->streams[i]->samples[j];
    qsort(order, total, sizeof(Sample *), cmp_seq);
    for (k = 0; k < total; k++)
        for (int i = 0; i < af->nstreams; i++)
            if (order[k] >= af->streams[i]->samples && order[k] < af->streams[i]->samples + af->streams[i]->count) owner[k] = af->streams[i];

    fwrite("LIST", 1, 4, f); long moviSize = ftell(f); wr32(f, 0);
    long movi = ftell(f); fwrite("movi", 1, 4, f);
    uint32_t *offsets = malloc((total ? total : 1) * sizeof(uint32_t));
    uint8_t *buf = NULL;
    size_t bufSize = 0;
    int ok = 1;
    for (k = 0; k < total && ok; k++) {
        Sample *p = order[k];
        char id[4];
        chunk_id(owner[k], id);
        offsets[k] = (uint32_t)(ftell(f) - movi);
        fwrite(id, 1, 4, f); wr32(f, p->size);
        if (p->data) {
            fwrite(p->data, 1, p->size, f);
        } else {
            if (bufSize < p->size) { free(buf); bufSize = p->size; buf = malloc(bufSize); }
            ok = fseek(af->src, p->offset, SEEK_SET) == 0 && fread(buf, 1, p->size, af->src) == p->size;
            fwrite(buf, 1, p->size, f);
        }
        if (p->size & 1) fputc(0, f);
    }
    free(buf);
    patch32(f, moviSize, (uint32_t)(ftell(f) - moviSize - 4));
    fwrite("idx1", 1, 4, f); wr32(f, (uint32_t)total * 16);
    for (k = 0; k < total; k++) {
        char id[4];
        chunk_id(owner[k], id);
        fwrite(id, 1, 4, f); wr32(f, order[k]->flags); wr32(f, offsets[k]); wr32(f, order[k]->size);
    }
    patch32(f, 4, (uint32_t)(ftell(f) - 8));
    free(offsets);
    free(order);
    free(owner);
    ok = ok && !ferror(f);
    ok = (fclose(f) == 0) && ok;
    ok = ok && rename(tmp, af->path) == 0;
    if (!ok) remove(tmp);
    free(tmp);
    return ok;
}

void AVIFileInit(void) {}
void AVIFileExit(void) {}

uint32_t AVIFileOpen(AviFile **ppfile, const char *szFile, int mode, int clsid)
{
    *ppfile = NULL;
    if (!szFile) return AVIERR_BADPARAM;
    AviFile *af = calloc(1, sizeof(AviFile));
    af->path = strdup(szFile);
    af->refs = 1;
    af->writable = (mode & (OF_WRITE | OF_READWRITE | OF_CREATE)) != 0;
    if (mode & OF_CREATE) {
        FILE *f = fopen(szFile, "wb");
        if (!f) { free_file(af); return AVIERR_FILEOPEN; }
        fclose(f);
        af->dirty = 1;
    } else {
        af->src = fopen(szFile, "rb");
        if (!af->src) { free_file(af); return AVIERR_FILEOPEN; }
        if (!parse(af)) { free_file(af); return AVIERR_BADFORMAT; }
    }
    *ppfile = af;
    return AVIERR_OK;
}

uint32_t AVIFileRelease(AviFile *af)
{
    if (!af || --af->refs > 0) return af ? (uint32_t)af->refs : 0;
    uint32_t rt = AVIERR_OK;
    if (af->writable && af->dirty && !(af->appendOnly ? append(af) : save(af))) rt = AVIERR_FILEWRITE;
    free_file(af);
    return rt;
}

/* The lParam-th stream of type fccType (0: of any type). */
uint32_t AVIFileGetStream(AviFile *af, AviStream **pps, uint32_t fccType, int lParam)
{
    *pps = NULL;
    for (int i = 0; i < af->nstreams; i++) {
        if (fccType && af->streams[i]->info.fccType != fccType) continue;
        if (lParam-- == 0) {
            *pps = af->streams[i];
            af->refs++;
            return AVIERR_OK;
        }
    }
    return AVIERR_NODATA;
}

uint32_t AVIFileCreateStream(AviFile *af, AviStream **pps, AVISTREAMINFOW *psi)
{
    *pps = NULL;
    if (!af->writable) return AVIERR_READONLY;
    AviStream *s = new_stream(af);
    if (!s) return AVIERR_MEMORY;
    s->info = *psi;
    s->info.dwLength = 0;
    af->dirty = 1;
    af->appendOnly = 0;
    af->refs++;
    *pps = s;
    return AVIERR_OK;
}

uint32_t AVIStreamRelease(AviStream *s)
{
    if (s) AVIFileRelease(s->file);
    return AVIERR_OK;
}

uint32_t AVIStreamSetFormat(AviStream *s, int lPos, const void *fmt, int cbFormat)
{
    if (!s->file->writable) return AVIERR_READONLY;
    if (cbFormat < 0) return AVIERR_BADPARAM;
    free(s->format);
    s->format = malloc(cbFormat ? cbFormat : 1);
    memcpy(s->format, fmt, cbFormat);
    s->formatSize = cbFormat;
    s->file->dirty = 1;
    s->file->appendOnly = 0;
    return AVIERR_OK;
}

/* Each call writes one chunk: at lStart, replacing a sample there, or after the last one. */
uint32_t AVIStreamWrite(AviStream *s, int lStart, int lSamples, const void *buf, int cb, int flags, int dummy1, int dummy2)
{
    if (!s->file->writable) return AVIERR_READONLY;
    if (cb < 0 || (cb && !buf)) return AVIERR_BADPARAM;
    uint8_t *data = malloc(cb ? cb : 1);
    if (!data) return AVIERR_MEMORY;
    memcpy(data, buf, cb);
    if (s->info.dwSampleSize == 0 && lStart >= 0 && lStart < s->count) {
        Sample *p = &s->samples[lStart];
        if (lStart < s->file->opened[s->index]) s->file->appendOnly = 0;
        s->bytes += (uint64_t)cb - p->size;
        free(p->data);
        p->data = data;
        p->size = (uint32_t)cb;
        p->flags = (uint32_t)flags;
    } else if (!add_sample(s, 0, (uint32_t)cb, (uint32_t)flags, data)) {
        free(data);
        return AVIERR_MEMORY;
    }
    s->file->dirty = 1;
    return AVIERR_OK;
}

int AVIStreamLength(AviStream *s) { return (int)stream_length(s); }

int AVIStreamStart(AviStream *s) { return (int)s->info.dwStart; }

uint32_t AVIStreamInfo(AviStream *s, AVISTREAMINFOW *psi, int lSize)
{
    AVISTREAMINFOW info = s->info;
    info.dwLength = stream_length(s);
    memcpy(psi, &info, lSize < (int)sizeof info ? (size_t)lSize : sizeof info);
    return AVIERR_OK;
}

static int read_sample(AviStream *s, Sample *p, uint32_t from, uint32_t n, uint8_t *dst)
{
    if (p->data) {
        memcpy(dst, p->data + from, n);
        return 1;
    }
    return fseek(s->file->src, p->offset + (long)from, SEEK_SET) == 0 && fread(dst, 1, n, s->file->src) == n;
}

/*
 * Reads lSamples samples from lStart: a whole chunk where the stream's samples vary in size
 * (dwSampleSize 0), else as many samples of dwSampleSize bytes as fit in the buffer. With no
 * buffer, only tells the size.
 */
uint32_t AVIStreamRead(AviStream *s, int lStart, int lSamples, void *buf, int cbBuffer, int *plBytes, int *plSamples)
{
    uint32_t ss = s->info.dwSampleSize;
    if (lStart < 0 || (uint32_t)lStart >= stream_length(s)) return AVIERR_NODATA;
    if (ss == 0) {
        Sample *p = &s->samples[lStart];
        if (plBytes) *plBytes = (int)p->size;
        if (plSamples) *plSamples = 1;
        if (!buf) return AVIERR_OK;
        if ((uint32_t)cbBuffer < p->size) return AVIERR_BUFFERTOOSMALL;
        return read_sample(s, p, 0, p->size, buf) ? AVIERR_OK : AVIERR_FILEREAD;
    }
    uint64_t pos = (uint64_t)lStart * ss;
    uint64_t want = (uint64_t)(lSamples > 0 ? lSamples : 1) * ss;
    if (pos + want > s->bytes) want = (s->bytes - pos) / ss * ss;
    if (buf && want > (uint64_t)cbBuffer) want = (uint64_t)cbBuffer / ss * ss;
    if (buf && want == 0) return AVIERR_BUFFERTOOSMALL;
    if (plBytes) *plBytes = (int)want;
    if (plSamples) *plSamples = (int)(want / ss);
    uint64_t at = 0, done = 0;
    for (int i = 0; buf && i < s->count && done < want; at += s->samples[i].size, i++) {
        if (at + s->samples[i].size <= pos + done) continue;
        uint32_t from = (uint32_t)(pos + done - at);
        uint32_t n = s->samples[i].size - from;
        if (n > want - done) n = (uint32_t)(want - done);
        if (!read_sample(s, &s->samples[i], from, n, (uint8_t *)buf + done)) return AVIERR_FILEREAD;
        done += n;
    }
    return AVIERR_OK;
}
