/*
 * Stand-in for the setup routine of FileMaker's ODBC driver, which can't be had here. unixODBC's
 * SQLConfigDataSource calls ConfigDSN in the driver's Setup library; the SQLite ODBC driver that
 * stands in for FileMaker's has none. This one adds a data source (ODBC_ADD_DSN only): it writes
 * the DSN to odbc.ini and to the per-user list of data sources in Mono's registry, which is where
 * ZALVEREX's DataSource dialog reads them.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <odbcinst.h>

static void make_dirs(char *path)
{
    for (char *p = path + 1; *p; p++) {
        if (*p == '/') {
            *p = 0;
            mkdir(path, 0755);
            *p = '/';
        }
    }
}

/* Adds <value name="dsn" type="string">driver</value> to Mono's registry file of the
 * HKEY_CURRENT_USER\Software\ODBC\ODBC.INI\ODBC Data Sources key, unless the name is there. */
static int add_to_registry(const char *dsn, const char *driver)
{
    char path[4096], entry[1024], text[65536] = "<values>\n</values>\n";
    snprintf(path, sizeof path, "%s/.mono/registry/CurrentUser/software/odbc/odbc.ini/odbc data sources/values.xml", getenv("HOME"));
    snprintf(entry, sizeof entry, "<value name=\"%s\" type=\"string\">%s</value>\n", dsn, driver);
    FILE *f = fopen(path, "r");
    if (f) {
        size_t n = fread(text, 1, sizeof text - 1, f);
        text[n] = 0;
        fclose(f);
    }
    char name[1024];
    snprintf(name, sizeof name, "name=\"%s\"", dsn);
    if (strstr(text, name))
        return 1;
    char *end = strstr(text, "</values>");
    if (!end || strlen(text) + strlen(entry) >= sizeof text)
        return 0;
    memmove(end + strlen(entry), end, strlen(end) + 1);
    memcpy(end, entry, strlen(entry));
    make_dirs(path);
    f = fopen(path, "w");
    if (!f)
        return 0;
    fputs(text, f);
    return fclose(f) == 0;
}

BOOL INSTAPI ConfigDSN(HWND hwnd, WORD request, LPCSTR driver, LPCSTR attributes)
{
    (void)hwnd;
    const char *dsn = attributes ? strstr(attributes, "DSN=") : NULL;
    if (request != ODBC_ADD_DSN || !dsn || !dsn[4])
        return 0;
    dsn += 4;
    return SQLWriteDSNToIni(dsn, driver) && add_to_registry(dsn, driver);
}
