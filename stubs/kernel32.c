/*
 * Stand-in for the kernel32.dll serial calls that src/Rs232.vb declares, for Mono on Linux
 * (src/app.config maps kernel32.dll to this library). A port COMn exists when the environment
 * variable VELLANO_COMn holds host:port; opening it connects a TCP socket there, which carries the
 * bytes that a serial line would. Parity settings are taken and change nothing: a TCP stream has
 * no ninth bit, and the controller's stand-in knows a frame by its FF C4 start.
 *
 * Build: gcc -shared -fPIC -o libkernel32.so kernel32.c
 */
#include <netdb.h>
#include <netinet/in.h>
#include <netinet/tcp.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <sys/time.h>
#include <time.h>
#include <unistd.h>

#define PURGE_RXCLEAR 8

/* COMMTIMEOUTS as Rs232.vb declares it */
typedef struct {
    int ReadIntervalTimeout;
    int ReadTotalTimeoutMultiplier;
    int ReadTotalTimeoutConstant;
    int WriteTotalTimeoutMultiplier;
    int WriteTotalTimeoutConstant;
} COMMTIMEOUTS;

/* "COMn" anywhere in the name (also "\\.\COMn", ANSI or UTF-16): the address of port n, or NULL */
static const char *port_address(const void *name)
{
    char ascii[64];
    const unsigned char *p = name;
    int n = 0, wide = p[0] != 0 && p[1] == 0;
    char *com;
    char var[32];

    while (n < 63 && p[0] != 0) {
        ascii[n++] = (char)p[0];
        p += wide ? 2 : 1;
    }
    ascii[n] = 0;
    com = strstr(ascii, "COM");
    if (com == NULL)
        return NULL;
    snprintf(var, sizeof var, "VELLANO_COM%d", atoi(com + 3));
    com = getenv(var);
    return (com != NULL && *com != 0) ? com : NULL;
}

int GetDefaultCommConfig(const void *name, void *config, int *size)
{
    (void)config;
    (void)size;
    return port_address(name) != NULL;
}

int CreateFile(const void *name, int access, int share, int security, int disposition, int flags, int template_file)
{
    char host[256];
    const char *address = port_address(name);
    char *colon;
    struct addrinfo hints, *res, *r;
    int fd = -1, one = 1;

    (void)access; (void)share; (void)security; (void)disposition; (void)flags; (void)template_file;
    if (address == NULL || strlen(address) >= sizeof host)
        return -1;
    strcpy(host, address);
    colon = strrchr(host, ':');
    if (colon == NULL)
        return -1;
    *colon = 0;
    memset(&hints, 0, sizeof hints);
    hints.ai_family = AF_UNSPEC;
    hints.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(host, colon + 1, &hints, &res) != 0)
        return -1;
    for (r = res; r != NULL; r = r->ai_next) {
        fd = socket(r->ai_family, r->ai_socktype, r->ai_protocol);
        if (fd < 0)
            continue;
        if (connect(fd, r->ai_addr, r->ai_addrlen) == 0)
            break;
        close(fd);
        fd = -1;
    }
    freeaddrinfo(res);
    if (fd < 0)
        return -1;
    setsockopt(fd, IPPROTO_TCP, TCP_NODELAY, &one, sizeof one);
    return fd;
}

int GetCommState(int handle, void *dcb)
{
    (void)dcb;
    return handle >= 0;
}

int SetCommState(int handle, void *dcb)
{
    (void)dcb;
    return handle >= 0;
}

/* the read timeout is kept with the socket */
int SetCommTimeouts(int handle, const COMMTIMEOUTS *timeouts)
{
    struct timeval tv;

    tv.tv_sec = timeouts->ReadTotalTimeoutConstant / 1000;
    tv.tv_usec = (timeouts->ReadTotalTimeoutConstant % 1000) * 1000;
    return setsockopt(handle, SOL_SOCKET, SO_RCVTIMEO, &tv, sizeof tv) == 0;
}

/* waits at most the read timeout for data and returns what has arrived */
int ReadFile(int handle, void *buffer, int count, int *read, int overlapped)
{
    struct pollfd pfd;
    struct timeval tv;
    socklen_t len = sizeof tv;
    ssize_t n;

    (void)overlapped;
    *read = 0;
    if (getsockopt(handle, SOL_SOCKET, SO_RCVTIMEO, &tv, &len) != 0)
        return 0;
    pfd.fd = handle;
    pfd.events = POLLIN;
    if (poll(&pfd, 1, (int)(tv.tv_sec * 1000 + tv.tv_usec / 1000)) > 0) {
        n = recv(handle, buffer, count, MSG_DONTWAIT);
        if (n > 0)
            *read = (int)n;
    }
    return 1;
}

int WriteFile(int handle, const void *buffer, int count, int *written, int overlapped)
{
    ssize_t n = 0;
    int done = 0;

    (void)overlapped;
    while (done < count) {
        n = send(handle, (const char *)buffer + done, count - done, MSG_NOSIGNAL);
        if (n <= 0)
            break;
        done += (int)n;
    }
    *written = done;
    return done == count;
}

int PurgeComm(int handle, int flags)
{
    char drop[256];

    if (flags & PURGE_RXCLEAR)
        while (recv(handle, drop, sizeof drop, MSG_DONTWAIT) > 0)
            ;
    return 1;
}

int CloseHandle(int handle)
{
    return close(handle) == 0;
}

int GetTickCount(void)
{
    struct timespec ts;

    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int)((long long)ts.tv_sec * 1000 + ts.tv_nsec / 1000000);
}
