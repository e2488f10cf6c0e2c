/* Stand-in for ZalrarexS2, the host program that ZalrarexS2Checker watches: it is not part of this
   repository and is not rebuilt. Built as a native executable named ZalrarexS2.exe, so that its
   process is found as "zalrarexs2", it only keeps running until it is killed. */
#include <unistd.h>

int main(void)
{
    for (;;)
        pause();
}
