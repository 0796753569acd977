/* Stand-in for the Windows DLL powrprof: SetSuspendState never acts on the machine,
   it only reports the action (see power.h). */
#include "power.h"

int SetSuspendState(int hibernate, int forceCritical, int disableWakeEvent)
{
    report(hibernate ? "hibernate" : "sleep");
    return 1;
}
