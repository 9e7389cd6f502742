/* Stand-in for the dongle driver's native HLVDD.DLL, called by P/Invoke from 016 PMplus.BaSYS and 019
   PMplus.BaSYSLic. Built by build.sh as out/libHLVDD.DLL.so, the name Mono probes for "HLVDD.DLL".
   No dongle is attached here: it always refuses. */

#define NO_DONGLE 7 /* "Kein Dongel angeschlossen" */

unsigned short HL_LOGIN(unsigned short modad, unsigned short access, unsigned char *refkey, unsigned char *verkey)
{
    return NO_DONGLE;
}

unsigned short HL_AVAIL(void)
{
    return NO_DONGLE;
}

/* Nothing was logged in, so there is nothing to log out. */
unsigned short HL_LOGOUT(void)
{
    return 0;
}
