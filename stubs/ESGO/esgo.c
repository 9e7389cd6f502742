/* Stand-in for the licence server's native ESGO.dll (system state and module unlock), called by P/Invoke from
   016 PMplus.BaSYS and 019 PMplus.BaSYSLic. Built by build.sh as out/libESGO.dll.so, the name Mono probes for
   "ESGO.dll". There is no licence server here: it always refuses. */

/* Reads the state of the system: read without error (0), no dongle configured (address -1). */
int ESGO_State(const char *SystemPath, const char *SystemName, int *Address, int *Type)
{
    *Address = -1;
    *Type = 0;
    return 0;
}

/* Is the module unlocked for the system? No module is unlocked on a system without licence server. */
int ESGO_Check(const char *SystemPath, const char *SystemName, const char *ModuleNumber)
{
    return 0;
}
