/*
 * Stands in for the meter's USB driver DLL "SkCommIo" (Class_USBCtr's Declares) under Mono:
 * libSkCommIo.so carries each command to the meter stand-in (stubs/MeterStandIn) over TCP on
 * 127.0.0.1, port from SKCOMMIO_PORT (read at every open, default 47070), and its frames back.
 * On the loopback every frame is a 4-byte big-endian length followed by the bytes.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <poll.h>
#include <sys/socket.h>
#include <netinet/in.h>
#include <netinet/tcp.h>
#include <arpa/inet.h>

#define SKIO_STS_SUCCESS      0
#define SKIO_STS_NONE_DEVICE  0x20210002
#define SKIO_STS_HANDLE_ERR   0x20210003
#define SKIO_STS_WAIT_TIMEOUT 0x2021000F
#define MAX_HANDLES 16

/* Handle n (1..MAX_HANDLES) is socket fds[n - 1]; 0 there means closed. */
static int fds[MAX_HANDLES];

static int sock_of(int32_t h)
{
    return (h >= 1 && h <= MAX_HANDLES) ? fds[h - 1] : 0;
}

/* Reads exactly n bytes, waiting at most timeout ms for each; 0 ok, -1 gone, -2 timeout. */
static int read_all(int s, uint8_t *p, int n, int timeout)
{
    while (n > 0) {
        struct pollfd pf = { s, POLLIN, 0 };
        if (poll(&pf, 1, timeout) == 0) return -2;
        ssize_t r = recv(s, p, n, 0);
        if (r <= 0) return -1;
        p += r;
        n -= r;
    }
    return 0;
}

int32_t SkCommIo_OpenDevice(int32_t *phDevice, int32_t *pTargetDriver)
{
    const char *env = getenv("SKCOMMIO_PORT");
    struct sockaddr_in a;
    int i, one = 1, s;
    (void)pTargetDriver;
    for (i = 0; i < MAX_HANDLES && fds[i] != 0; i++) ;
    if (i == MAX_HANDLES) return SKIO_STS_HANDLE_ERR;
    memset(&a, 0, sizeof a);
    a.sin_family = AF_INET;
    a.sin_port = htons(env && *env ? atoi(env) : 47070);
    a.sin_addr.s_addr = htonl(INADDR_LOOPBACK);
    s = socket(AF_INET, SOCK_STREAM, 0);
    if (s < 0) return SKIO_STS_NONE_DEVICE;
    if (connect(s, (struct sockaddr *)&a, sizeof a) != 0) {
        close(s);
        return SKIO_STS_NONE_DEVICE;
    }
    setsockopt(s, IPPROTO_TCP, TCP_NODELAY, &one, sizeof one);
    fds[i] = s;
    *phDevice = i + 1;
    return SKIO_STS_SUCCESS;
}

/* A stale or repeated handle is accepted and does nothing. */
int32_t SkCommIo_CloseDevice(int32_t hDevice)
{
    int s = sock_of(hDevice);
    if (s != 0) {
        close(s);
        fds[hDevice - 1] = 0;
    }
    return SKIO_STS_SUCCESS;
}

int32_t SkCommIo_SendData(int32_t hDevice, uint8_t *buf, int32_t *pLen, int32_t timeout)
{
    int s = sock_of(hDevice);
    uint8_t head[4] = { *pLen >> 24, *pLen >> 16, *pLen >> 8, *pLen };
    (void)timeout;
    if (s == 0) return SKIO_STS_HANDLE_ERR;
    if (send(s, head, 4, MSG_NOSIGNAL) != 4 || send(s, buf, *pLen, MSG_NOSIGNAL) != *pLen)
        return SKIO_STS_NONE_DEVICE;
    return SKIO_STS_SUCCESS;
}

/* One frame per call; a frame longer than the capacity is cut to it. */
int32_t SkCommIo_RecvData(int32_t hDevice, uint8_t *buf, int32_t *pLen, int32_t timeout)
{
    int s = sock_of(hDevice), cap = *pLen, n, r;
    uint8_t head[4], rest[256];
    *pLen = 0;
    if (s == 0) return SKIO_STS_HANDLE_ERR;
    r = read_all(s, head, 4, timeout);
    if (r == -2) return SKIO_STS_WAIT_TIMEOUT;
    if (r < 0) return SKIO_STS_NONE_DEVICE;
    n = (head[0] << 24) | (head[1] << 16) | (head[2] << 8) | head[3];
    if (read_all(s, buf, n < cap ? n : cap, 5000) != 0) return SKIO_STS_NONE_DEVICE;
    for (r = cap; r < n; r += sizeof rest)
        if (read_all(s, rest, n - r < (int)sizeof rest ? n - r : (int)sizeof rest, 5000) != 0)
            return SKIO_STS_NONE_DEVICE;
    *pLen = n < cap ? n : cap;
    return SKIO_STS_SUCCESS;
}
