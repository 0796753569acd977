/* Stand-in for the Windows DLL advapi32: the token calls that enable SeShutdownPrivilege.
   There is no token here, so each one succeeds without doing anything. */

int OpenProcessToken(void *process, unsigned int access, void **token)
{
    *token = process;
    return 1;
}

int LookupPrivilegeValueA(const char *system, const char *name, long long *luid)
{
    *luid = 0;
    return 1;
}

int AdjustTokenPrivileges(void *token, int disableAll, void *newState, unsigned int length,
                          void *previousState, unsigned int *returnLength)
{
    return 1;
}
