/* Stand-in for Windows' Msacm32.dll (the Audio Compression Manager), which this machine lacks.
 * Built by build-and-test.sh as libMsacm32.so beside PelraNix.exe: Mono loads that name for
 * NAudio's [DllImport("Msacm32.dll")]. It has just the ACM functions that NAudio 1.10.0's
 * Mp3FileReader calls and decodes MPEG audio (WAVE_FORMAT_MPEGLAYER3) to 16-bit PCM with
 * Debian's libmpg123:  gcc -shared -fPIC -o libMsacm32.so Msacm32.c -lmpg123 */
#include <mpg123.h>
#include <stdint.h>
#include <stdlib.h>

#define MMSYSERR_ERROR 1
#define ACMERR_NOTPOSSIBLE 512
#define ACM_STREAMCONVERTF_START 0x10
#define ACMSTREAMHEADER_STATUSF_PREPARED 0x20000

#pragma pack(push, 2)
typedef struct { /* WAVEFORMATEX */
    uint16_t wFormatTag, nChannels;
    uint32_t nSamplesPerSec, nAvgBytesPerSec;
    uint16_t nBlockAlign, wBitsPerSample, cbSize;
} FormatoWave;
#pragma pack(pop)

typedef struct { /* ACMSTREAMHEADER */
    uint32_t cbStruct, fdwStatus;
    void *dwUser;
    unsigned char *pbSrc;
    uint32_t cbSrcLength, cbSrcLengthUsed;
    void *dwSrcUser;
    unsigned char *pbDst;
    uint32_t cbDstLength, cbDstLengthUsed;
    void *dwDstUser;
} CabecalhoAcm;

typedef struct {
    mpg123_handle *Decodificador;
    long Taxa;
    int Canais;
} Fluxo;

/* The PCM format for the MP3: same rate and channels, 16 bits. */
int acmFormatSuggest(void *driver, const FormatoWave *origem, FormatoWave *destino, uint32_t tamanho, uint32_t flags)
{
    destino->wFormatTag = 1;
    destino->nChannels = origem->nChannels;
    destino->nSamplesPerSec = origem->nSamplesPerSec;
    destino->wBitsPerSample = 16;
    destino->nBlockAlign = 2 * origem->nChannels;
    destino->nAvgBytesPerSec = destino->nSamplesPerSec * destino->nBlockAlign;
    destino->cbSize = 0;
    return 0;
}

static int AbraDecodificador(Fluxo *fluxo)
{
    if (fluxo->Decodificador) mpg123_delete(fluxo->Decodificador);
    fluxo->Decodificador = mpg123_new(NULL, NULL);
    if (!fluxo->Decodificador) return MMSYSERR_ERROR;
    /* Whole frames come in one by one: decode each at once, with no read-ahead. */
    mpg123_param(fluxo->Decodificador, MPG123_ADD_FLAGS, MPG123_NO_READAHEAD | MPG123_QUIET, 0);
    mpg123_format_none(fluxo->Decodificador);
    mpg123_format(fluxo->Decodificador, fluxo->Taxa, fluxo->Canais == 1 ? MPG123_MONO : MPG123_STEREO, MPG123_ENC_SIGNED_16);
    return mpg123_open_feed(fluxo->Decodificador) == MPG123_OK ? 0 : MMSYSERR_ERROR;
}

int acmStreamOpen(void **handle, void *driver, const FormatoWave *origem, const FormatoWave *destino,
                  void *filtro, void *callback, void *instancia, uint32_t flags)
{
    if (origem->wFormatTag != 0x55 || destino->wFormatTag != 1 || destino->wBitsPerSample != 16)
        return ACMERR_NOTPOSSIBLE;
    Fluxo *fluxo = calloc(1, sizeof(Fluxo));
    fluxo->Taxa = origem->nSamplesPerSec;
    fluxo->Canais = origem->nChannels;
    if (AbraDecodificador(fluxo) != 0) {
        free(fluxo);
        return MMSYSERR_ERROR;
    }
    *handle = fluxo;
    return 0;
}

/* Room for the PCM of a number of MP3 bytes: at most 32 bytes per byte and channel (16 kHz at
 * 8 kbit/s). */
int acmStreamSize(Fluxo *fluxo, uint32_t entrada, uint32_t *saida, uint32_t flags)
{
    *saida = entrada * 32 * fluxo->Canais;
    return 0;
}

int acmStreamPrepareHeader(Fluxo *fluxo, CabecalhoAcm *cabecalho, uint32_t flags)
{
    cabecalho->fdwStatus |= ACMSTREAMHEADER_STATUSF_PREPARED;
    return 0;
}

int acmStreamUnprepareHeader(Fluxo *fluxo, CabecalhoAcm *cabecalho, uint32_t flags)
{
    cabecalho->fdwStatus &= ~ACMSTREAMHEADER_STATUSF_PREPARED;
    return 0;
}

/* Takes all the source bytes and gives all the PCM decoded so far; a start (after a seek) begins
 * a new decoder. */
int acmStreamConvert(Fluxo *fluxo, CabecalhoAcm *cabecalho, uint32_t flags)
{
    if ((flags & ACM_STREAMCONVERTF_START) && AbraDecodificador(fluxo) != 0) return MMSYSERR_ERROR;
    if (mpg123_feed(fluxo->Decodificador, cabecalho->pbSrc, cabecalho->cbSrcLength) != MPG123_OK) return MMSYSERR_ERROR;
    cabecalho->cbSrcLengthUsed = cabecalho->cbSrcLength;
    cabecalho->cbDstLengthUsed = 0;
    for (;;) {
        size_t feito = 0;
        int resultado = mpg123_read(fluxo->Decodificador, cabecalho->pbDst + cabecalho->cbDstLengthUsed,
                                    cabecalho->cbDstLength - cabecalho->cbDstLengthUsed, &feito);
        cabecalho->cbDstLengthUsed += feito;
        if (resultado == MPG123_NEED_MORE || resultado == MPG123_DONE) return 0;
        if (resultado != MPG123_OK && resultado != MPG123_NEW_FORMAT) return MMSYSERR_ERROR;
        if (resultado == MPG123_OK && feito == 0) return 0;
    }
}

int acmStreamClose(Fluxo *fluxo, uint32_t flags)
{
    mpg123_delete(fluxo->Decodificador);
    free(fluxo);
    return 0;
}
