/* Stand-in for Windows CE's CoreDll.dll: Mono loads it as libCoreDll.so from the exe's folder.
   Only ImmSetOpenStatus, which the tyre box calls; there is no input method to turn off here. */
int ImmSetOpenStatus(void *himc, int open)
{
    return 1;
}
