/* Stand-in for Windows' urlmon.dll under Mono (found as liburlmon.so beside the exe):
   UrlMkSetSessionOption keeps the session user agent, UrlMkGetSessionOption hands it back. */
#include <string.h>

#define URLMON_OPTION_USERAGENT 0x10000001
#define E_INVALIDARG 0x80070057

static char agent[1024] = "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 6.1; Trident/4.0)";

int UrlMkSetSessionOption(int option, const char *buffer, int length, int reserved)
{
    if (option != URLMON_OPTION_USERAGENT || buffer == NULL) return (int)E_INVALIDARG;
    if (length < 0 || length >= (int)sizeof agent) length = strlen(buffer) < sizeof agent ? strlen(buffer) : sizeof agent - 1;
    memcpy(agent, buffer, length);
    agent[length] = 0;
    return 0;
}

int UrlMkGetSessionOption(int option, char *buffer, int length, int *lengthOut, int reserved)
{
    if (option != URLMON_OPTION_USERAGENT) return (int)E_INVALIDARG;
    *lengthOut = strlen(agent) + 1;
    if (buffer == NULL || length < *lengthOut) return (int)E_INVALIDARG;
    strcpy(buffer, agent);
    return 0;
}
