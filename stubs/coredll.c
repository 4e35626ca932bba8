/*
 * Stand-in for Windows CE's coredll.dll, and for the programs it would reach there: OziExplorer
 * with its GPS, and the browser. It holds only the three functions that GAviator declares.
 * The build compiles it into libcoredll.so beside GAviator.exe, where Mono finds it for
 * Lib "coredll.dll".
 */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

/* Handle of the stand-in OziExplorer window */
#define OZI_WINDOW ((void *)0x0201)

void *FindWindow(const char *className, const char *windowName)
{
    (void)className;
    if (windowName != NULL && strcmp(windowName, "OziExplorer") == 0)
        return OZI_WINDOW;
    return NULL;
}

/*
 * Message &H405 asks OziExplorer for the actual position. OziExplorer answers 1 and writes the
 * position to apidata2.$$$ in its folder; here that file stands for it.
 */
int32_t SendMessage(void *hWnd, int32_t message, int32_t wParam, int32_t lParam)
{
    (void)wParam;
    (void)lParam;
    return (hWnd == OZI_WINDOW && message == 0x405) ? 1 : 0;
}

/* Writes the program and command line it was asked to start, and reports it started. */
int32_t CreateProcess(const char *imageName, const char *cmdLine, void *processAttributes,
                      void *threadAttributes, int32_t inheritHandles, int32_t creationFlags,
                      void *environment, void *currentDirectory, void *startupInfo,
                      void *processInformation)
{
    printf("CreateProcess: %s %s\n", imageName, cmdLine);
    fflush(stdout);
    return 1;
}
