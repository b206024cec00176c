/* Stand-in for the device's Coredll.dll: CreateProcess starts no help viewer; it prints the
   image and the command line it was asked to start as one line and reports success. */
#include <stdio.h>

int CreateProcess(const char *imageName, const char *cmdLine, void *processAttributes,
                  void *threadAttributes, int inheritHandles, int creationFlags,
                  void *environment, void *currentDir, unsigned char *startupInfo,
                  void *processInformation)
{
    printf("%s %s\n", imageName, cmdLine);
    fflush(stdout);
    return 1;
}
