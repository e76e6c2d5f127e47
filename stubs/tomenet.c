/* Stand-in for the game client, built to Tomenet.exe: a native program, so that Mono names its
   process "Tomenet" as Windows does. It opens no windows and waits until it is ended. */
#include <unistd.h>

int main(void)
{
    for (;;)
        pause();
}
