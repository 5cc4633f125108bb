/* Stand-in for MEAINFY.DLL, the mail service's notification library (a Windows DLL that cannot be
   had here). Built as a shared library named MEAINFY.DLL, it accepts every notification and
   answers success (0), so that callers go on to read the status files the service writes. */
int NotifyRemote(const char *ComputerName, const char *ServiceName, const char *Notification)
{
    (void)ComputerName;
    (void)ServiceName;
    (void)Notification;
    return 0;
}
