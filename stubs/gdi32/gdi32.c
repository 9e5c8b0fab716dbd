/* Stand-in for gdi32's AddFontResource, which Mono's gdi32 (libgdiplus) lacks: the font file is
   added for this process through fontconfig. Returns how many fonts it added, 0 on failure. */
#include <stddef.h>
#include <fontconfig/fontconfig.h>

int AddFontResource(const char *arquivo)
{
    FcFontSet *fontes = FcFontSetCreate();
    int quantas = 0;

    if (fontes == NULL)
        return 0;
    if (FcFreeTypeQueryAll((const FcChar8 *) arquivo, -1, NULL, NULL, fontes) > 0
        && FcConfigAppFontAddFile(NULL, (const FcChar8 *) arquivo))
        quantas = fontes->nfont;
    FcFontSetDestroy(fontes);
    return quantas;
}
