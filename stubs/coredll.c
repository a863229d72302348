/* Stand-in for PlaySound in Windows CE's coredll.dll: there is no sound device here, so the
   click is not played and success is returned. Mono finds it beside the exe as libcoredll.so. */
int PlaySound(const void *sound, void *module, int flags)
{
    return 1;
}
