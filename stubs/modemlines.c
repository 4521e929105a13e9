/* Stand-in for a serial line's modem lines, loaded with LD_PRELOAD: a pseudo-terminal answers
 * TIOCMGET and TIOCMSET with ENOTTY, so Mono's SerialPort.Open fails on it. Where the device
 * answers so, this keeps the modem-line bits itself. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
	static int (*real)(int, unsigned long, void *);
	va_list args;
	void *arg;
	int rc;

	va_start(args, request);
	arg = va_arg(args, void *);
	va_end(args);
	if (!real)
		real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
	rc = real(fd, request, arg);
	if (rc == -1 && errno == ENOTTY && request == TIOCMGET) {
		*(int *)arg = lines;
		return 0;
	}
	if (rc == -1 && errno == ENOTTY && request == TIOCMSET) {
		lines = *(int *)arg;
		return 0;
	}
	return rc;
}
