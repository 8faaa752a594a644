/* A stand-in for Windows' user32.dll: SystemParametersInfoA for SPI_SETDESKWALLPAPER records the wallpaper file in ~/wallpaper.txt. */
#include <stdio.h>
#include <stdlib.h>

#define SPI_SETDESKWALLPAPER 0x14

int SystemParametersInfoA(int uAction, int uParam, const char *lpvParam, int fuWinIni)
{
    char record[4096];
    FILE *f;
    if (uAction != SPI_SETDESKWALLPAPER)
        return 0;
    snprintf(record, sizeof record, "%s/wallpaper.txt", getenv("HOME"));
    f = fopen(record, "w");
    if (!f)
        return 0;
    fprintf(f, "%s\n", lpvParam);
    fclose(f);
    return 1;
}
