/* Stand-in for BakBotSystem.dll (Win32Api.GetServiceConfig/ChangeServiceConfig): start type and account of a service
   registered in the folder of the System.ServiceProcess stand-in (BAKBOT_SCM_DIR, else ~/.bakbot-scm; NAME.conf, key=value lines). */
#include <errno.h>
#include <pwd.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

/* ServiceConfig.ServiceConfigStatus */
enum { Success, SystemError, AccessDenied, BadAccount };

static void Datei(char *p, size_t n, const char *name, const char *endung)
{
    const char *d = getenv("BAKBOT_SCM_DIR");
    if (d && *d) snprintf(p, n, "%s/%s.conf%s", d, name, endung);
    else snprintf(p, n, "%s/.bakbot-scm/%s.conf%s", getenv("HOME"), name, endung);
}

static int Lesen(const char *name, char *prog, int *start, char *konto)
{
    char p[4096], z[4096];
    FILE *f;
    Datei(p, sizeof p, name, "");
    if (!(f = fopen(p, "r"))) return errno == EACCES ? AccessDenied : SystemError;
    *prog = *konto = 0;
    *start = 3;
    while (fgets(z, sizeof z, f)) {
        z[strcspn(z, "\n")] = 0;
        if (!strncmp(z, "program=", 8)) strcpy(prog, z + 8);
        else if (!strncmp(z, "start=", 6)) *start = atoi(z + 6);
        else if (!strncmp(z, "account=", 8)) strcpy(konto, z + 8);
    }
    fclose(f);
    return Success;
}

/* sAccountName is the caller's blank-filled buffer; the account is written into it */
int GetServiceConfig(char *sServiceName, int *ServiceStartType, char *sAccountName)
{
    char prog[4096], konto[4096];
    size_t n = strlen(sAccountName);
    int rc = Lesen(sServiceName, prog, ServiceStartType, konto);
    if (rc != Success) return rc;
    if (strlen(konto) >= n) return SystemError;
    strcpy(sAccountName, konto);
    return Success;
}

/* An empty account keeps the current one; the password is not kept (no account switch on this machine) */
int ChangeServiceConfig(char *sServiceName, int ServiceStartType, char *sAccountName, char *sPassword)
{
    char prog[4096], konto[4096], p[4096], t[4096];
    int start, rc = Lesen(sServiceName, prog, &start, konto);
    FILE *f;
    (void)sPassword;
    if (rc != Success) return rc;
    if (ServiceStartType < 2 || ServiceStartType > 4) return SystemError;
    if (*sAccountName) {
        /* a local account in the Windows form ".\name" is the local user name */
        const char *benutzer = strncmp(sAccountName, ".\\", 2) ? sAccountName : sAccountName + 2;
        if (strcmp(sAccountName, "LocalSystem") && !getpwnam(benutzer)) return BadAccount;
        snprintf(konto, sizeof konto, "%s", sAccountName);
    }
    Datei(p, sizeof p, sServiceName, "");
    Datei(t, sizeof t, sServiceName, ".tmp");
    if (!(f = fopen(t, "w"))) return errno == EACCES ? AccessDenied : SystemError;
    fprintf(f, "program=%s\nstart=%d\naccount=%s\n", prog, ServiceStartType, konto);
    if (fclose(f) || rename(t, p)) return errno == EACCES ? AccessDenied : SystemError;
    return Success;
}
