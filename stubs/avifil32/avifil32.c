/*
 * Stand-in for Windows' avifil32.dll, which cannot be had off Windows. Mono loads this
 * library (libavifil32.so) for DllImport("avifil32.dll") in FormGenerandoVideo.ClsCreator.Avi.
 * It holds exactly the functions that class declares and writes a real AVI file: the RIFF
 * AVI header, one video stream with the rate and size it was given, the frames as
 * AVIStreamWrite hands them (uncompressed DIB, whatever codec was asked for) and the index.
 * Handles are small numbers.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAX_ARCHIVOS 16
#define AVIERR_BADHANDLE (-2147205005)   /* 0x80044073 */
#define AVIERR_FILEOPEN (-2147205009)    /* 0x8004406F */
#define AVIERR_NOMEMORY (-2147205012)    /* 0x8004406C */
#define AVIIF_KEYFRAME 0x10

#pragma pack(push, 1)
typedef struct {
    uint32_t fccType, fccHandler, dwFlags, dwCaps;
    uint16_t wPriority, wLanguage;
    uint32_t dwScale, dwRate, dwStart, dwLength, dwInitialFrames, dwSuggestedBufferSize;
    uint32_t dwQuality, dwSampleSize;
    uint32_t left, top, right, bottom;
    uint32_t dwEditCount, dwFormatChangeCount;
    uint16_t szName[64];
} InfoStream;

typedef struct {
    uint32_t biSize;
    int32_t biWidth, biHeight;
    int16_t biPlanes, biBitCount;
    uint32_t biCompression, biSizeImage;
    int32_t biXPelsPerMeter, biYPelsPerMeter;
    uint32_t biClrUsed, biClrImportant;
} Formato;
#pragma pack(pop)

typedef struct { uint32_t flags, offset, size; } Entrada;

typedef struct {
    FILE *f;
    int conStream, conFormato;
    InfoStream info;
    Formato formato;
    long posRiff, posAvih, posStrh, posMovi;
    Entrada *indice;
    uint32_t cuadros, capacidad, mayorCuadro;
} Archivo;

static Archivo archivos[MAX_ARCHIVOS + 1];

/* File handles are 1..16; the stream of file n is 100 + n and its compressed view 200 + n. */
static Archivo *porArchivo(intptr_t h) {
    if (h < 1 || h > MAX_ARCHIVOS || archivos[h].f == NULL) return NULL;
    return &archivos[h];
}

static Archivo *porStream(intptr_t h) {
    Archivo *a = porArchivo(h % 100);
    if ((h / 100 != 1 && h / 100 != 2) || a == NULL || !a->conStream) return NULL;
    return a;
}

static void u32(FILE *f, uint32_t v) { fwrite(&v, 4, 1, f); }
static void u16(FILE *f, uint16_t v) { fwrite(&v, 2, 1, f); }
static void cc(FILE *f, const char *s) { fwrite(s, 1, 4, f); }

static void parchear(FILE *f, long pos, uint32_t v) {
    long actual = ftell(f);
    fseek(f, pos, SEEK_SET);
    u32(f, v);
    fseek(f, actual, SEEK_SET);
}

/* Headers, with the counts and sizes that AVIFileRelease fills in at the end. */
static void escribirEncabezado(Archivo *a) {
    FILE *f = a->f;
    uint32_t rate = a->info.dwRate ? a->info.dwRate : 1, scale = a->info.dwScale ? a->info.dwScale : 1;
    uint32_t ancho = (uint32_t)a->formato.biWidth, alto = (uint32_t)abs(a->formato.biHeight);
    uint32_t tamStrl = 4 + 8 + 56 + 8 + 40;
    uint32_t tamHdrl = 4 + 8 + 56 + 8 + tamStrl;

    cc(f, "RIFF"); a->posRiff = ftell(f); u32(f, 0); cc(f, "AVI ");
    cc(f, "LIST"); u32(f, tamHdrl); cc(f, "hdrl");
    cc(f, "avih"); u32(f, 56);
    u32(f, (uint32_t)(1000000.0 * scale / rate));
    u32(f, 0); u32(f, 0);
    u32(f, 0x10);                       /* AVIF_HASINDEX */
    a->posAvih = ftell(f); u32(f, 0);   /* dwTotalFrames */
    u32(f, 0); u32(f, 1);
    u32(f, a->info.dwSuggestedBufferSize);
    u32(f, ancho); u32(f, alto);
    u32(f, 0); u32(f, 0); u32(f, 0); u32(f, 0);
    cc(f, "LIST"); u32(f, tamStrl); cc(f, "strl");
    cc(f, "strh"); u32(f, 56);
    cc(f, "vids"); cc(f, "DIB ");
    u32(f, 0); u16(f, 0); u16(f, 0); u32(f, 0);
    u32(f, scale); u32(f, rate); u32(f, 0);
    a->posStrh = ftell(f); u32(f, 0);   /* dwLength */
    u32(f, a->info.dwSuggestedBufferSize);
    u32(f, 0xFFFFFFFFu); u32(f, 0);
    u16(f, 0); u16(f, 0); u16(f, (uint16_t)ancho); u16(f, (uint16_t)alto);
    cc(f, "strf"); u32(f, 40);
    Formato fmt = a->formato;
    fmt.biSize = 40;
    fmt.biCompression = 0;
    fwrite(&fmt, sizeof fmt, 1, f);
    cc(f, "LIST"); u32(f, 0); a->posMovi = ftell(f); cc(f, "movi");
}

void AVIFileInit(void) {}

void AVIFileExit(void) {}

int AVIFileOpen(intptr_t *ppfile, const char *szFile, int uMode, int pclsidHandler) {
    (void)uMode; (void)pclsidHandler;
    for (intptr_t h = 1; h <= MAX_ARCHIVOS; h++) {
        if (archivos[h].f == NULL) {
            FILE *f = fopen(szFile, "w+b");
            if (f == NULL) return AVIERR_FILEOPEN;
            memset(&archivos[h], 0, sizeof(Archivo));
            archivos[h].f = f;
            *ppfile = h;
            return 0;
        }
    }
    return AVIERR_NOMEMORY;
}

int AVIFileCreateStream(intptr_t pfile, intptr_t *ppavi, InfoStream *info) {
    Archivo *a = porArchivo(pfile);
    if (a == NULL || a->conStream) return AVIERR_BADHANDLE;
    a->info = *info;
    a->conStream = 1;
    *ppavi = 100 + pfile;
    return 0;
}

/* No codec is applied: the compressed stream is a second handle on the same stream. */
int AVIMakeCompressedStream(intptr_t *ppsCompressed, intptr_t aviStream, void *opciones, int clsid) {
    (void)opciones; (void)clsid;
    if (porStream(aviStream) == NULL) return AVIERR_BADHANDLE;
    *ppsCompressed = 200 + aviStream % 100;
    return 0;
}

int AVIStreamSetFormat(intptr_t aviStream, int lPos, Formato *formato, int cbFormat) {
    Archivo *a = porStream(aviStream);
    (void)lPos;
    if (a == NULL || a->conFormato || cbFormat < (int)sizeof(Formato)) return AVIERR_BADHANDLE;
    a->formato = *formato;
    a->conFormato = 1;
    escribirEncabezado(a);
    return 0;
}

int AVIStreamWrite(intptr_t aviStream, int lStart, int lSamples, const void *lpBuffer, int cbBuffer,
                   int dwFlags, int dummy1, int dummy2) {
    Archivo *a = porStream(aviStream);
    (void)lStart; (void)lSamples; (void)dummy1; (void)dummy2;
    if (a == NULL || !a->conFormato || cbBuffer < 0) return AVIERR_BADHANDLE;
    if (a->cuadros == a->capacidad) {
        uint32_t nueva = a->capacidad ? a->capacidad * 2 : 64;
        Entrada *e = realloc(a->indice, nueva * sizeof(Entrada));
        if (e == NULL) return AVIERR_NOMEMORY;
        a->indice = e;
        a->capacidad = nueva;
    }
    Entrada *e = &a->indice[a->cuadros++];
    e->flags = (uint32_t)dwFlags & AVIIF_KEYFRAME;
    e->offset = (uint32_t)(ftell(a->f) - a->posMovi);
    e->size = (uint32_t)cbBuffer;
    cc(a->f, "00db"); u32(a->f, (uint32_t)cbBuffer);
    fwrite(lpBuffer, 1, (size_t)cbBuffer, a->f);
    if (cbBuffer % 2) fputc(0, a->f);
    if ((uint32_t)cbBuffer > a->mayorCuadro) a->mayorCuadro = (uint32_t)cbBuffer;
    return 0;
}

int AVIStreamRelease(intptr_t aviStream) {
    return porStream(aviStream) == NULL ? AVIERR_BADHANDLE : 0;
}

/* Closes the movi list, writes the index and fills in the counts and sizes. */
int AVIFileRelease(intptr_t pfile) {
    Archivo *a = porArchivo(pfile);
    if (a == NULL) return AVIERR_BADHANDLE;
    FILE *f = a->f;
    if (a->conFormato) {
        fseek(f, 0, SEEK_END);
        parchear(f, a->posMovi - 4, (uint32_t)(ftell(f) - a->posMovi));
        cc(f, "idx1"); u32(f, a->cuadros * 16);
        for (uint32_t i = 0; i < a->cuadros; i++) {
            cc(f, "00db");
            u32(f, a->indice[i].flags);
            u32(f, a->indice[i].offset);
            u32(f, a->indice[i].size);
        }
        parchear(f, a->posRiff, (uint32_t)(ftell(f) - a->posRiff - 4));
        parchear(f, a->posAvih, a->cuadros);
        parchear(f, a->posStrh, a->cuadros);
    }
    fclose(f);
    free(a->indice);
    memset(a, 0, sizeof(Archivo));
    return 0;
}
