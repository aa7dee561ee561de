/*
 * Stand-in for the SiUSBXp USB driver library (SiUSBXp64.dll), which is a Windows DLL and cannot be
 * had here. It exports the SI_ functions that src/modUSB.vb calls and shows one device, product id
 * 83F5, serial number SQM160-0001. The device's bytes are carried over TCP to the SQM-160 stand-in
 * on 127.0.0.1, port SQM160_PORT (default 2101). Build: gcc -shared -fPIC -o SiUSBXp64.dll SiUSBXp.c
 */
#include <arpa/inet.h>
#include <netinet/in.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

#define SI_SUCCESS 0
#define SI_INVALID_HANDLE 1
#define SI_READ_ERROR 2
#define SI_WRITE_ERROR 4
#define SI_INVALID_PARAMETER 6
#define SI_DEVICE_NOT_FOUND 255

static int sock = -1;

short SI_GetNumDevices(int *numDevices)
{
    *numDevices = 1;
    return SI_SUCCESS;
}

/* flags: 0 serial number, 1 description, 2 vendor id, 4 product id */
short SI_GetProductString(int device, char *text, int flags)
{
    const char *value;
    if (device != 0) return SI_DEVICE_NOT_FOUND;
    switch (flags) {
    case 0: value = "SQM160-0001"; break;
    case 1: value = "SQM-160 USB"; break;
    case 2: value = "10C4"; break;
    case 4: value = "83F5"; break;
    default: return SI_INVALID_PARAMETER;
    }
    strcpy(text, value);
    return SI_SUCCESS;
}

short SI_Open(int device, void **handle)
{
    struct sockaddr_in address;
    const char *port = getenv("SQM160_PORT");
    if (device != 0) return SI_DEVICE_NOT_FOUND;
    if (sock >= 0) close(sock);
    sock = socket(AF_INET, SOCK_STREAM, 0);
    memset(&address, 0, sizeof address);
    address.sin_family = AF_INET;
    address.sin_port = htons(port ? atoi(port) : 2101);
    address.sin_addr.s_addr = htonl(INADDR_LOOPBACK);
    if (connect(sock, (struct sockaddr *)&address, sizeof address) != 0) {
        close(sock);
        sock = -1;
        return SI_DEVICE_NOT_FOUND;
    }
    *handle = (void *)1;
    return SI_SUCCESS;
}

short SI_Close(void *handle)
{
    if (handle != (void *)1 || sock < 0) return SI_INVALID_HANDLE;
    close(sock);
    sock = -1;
    return SI_SUCCESS;
}

short SI_SetBaudRate(void *handle, int baudRate)
{
    return handle == (void *)1 && sock >= 0 && baudRate > 0 ? SI_SUCCESS : SI_INVALID_HANDLE;
}

/* drops the bytes not yet read when flushRx is set */
short SI_FlushBuffers(void *handle, unsigned char *flushTx, unsigned char *flushRx)
{
    unsigned char scrap[256];
    if (handle != (void *)1 || sock < 0) return SI_INVALID_HANDLE;
    if (*flushRx)
        while (recv(sock, scrap, sizeof scrap, MSG_DONTWAIT) > 0) {
        }
    return SI_SUCCESS;
}

short SI_Write(void *handle, unsigned char *buffer, int count, int *written, int overlapped)
{
    if (handle != (void *)1 || sock < 0) return SI_INVALID_HANDLE;
    *written = 0;
    while (*written < count) {
        ssize_t n = send(sock, buffer + *written, count - *written, 0);
        if (n <= 0) return SI_WRITE_ERROR;
        *written += n;
    }
    return SI_SUCCESS;
}

/* returns at once with the bytes that have arrived, none if nothing is ready */
short SI_Read(void *handle, unsigned char *buffer, int count, int *read, int overlapped)
{
    ssize_t n;
    if (handle != (void *)1 || sock < 0) return SI_INVALID_HANDLE;
    n = recv(sock, buffer, count, MSG_DONTWAIT);
    *read = n > 0 ? (int)n : 0;
    return n == 0 ? SI_READ_ERROR : SI_SUCCESS;
}
