/*
 * Stand-in for the Windows kernel32 event calls (libkernel32.so, loaded by Mono for "kernel32").
 * Not Windows: only CreateEvent, WaitForSingleObject and CloseHandle, which FormMplInt's event demo
 * calls, and SetEvent, through which the board stand-in (mc07a.c) signals the same event table.
 */
#include <pthread.h>
#include <time.h>

#define MAX_EVENTS 64
#define WAIT_OBJECT_0 0
#define WAIT_TIMEOUT 258

static struct { int used, manual, state; } events[MAX_EVENTS];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t changed = PTHREAD_COND_INITIALIZER;

/* Returns handle 1 to MAX_EVENTS, or 0 when the table is full. The name is not used. */
unsigned int CreateEvent(unsigned int attributes, int manual_reset, int initial_state, const char *name)
{
	unsigned int h = 0;
	pthread_mutex_lock(&lock);
	for (int i = 0; i < MAX_EVENTS; i++) {
		if (!events[i].used) {
			events[i].used = 1;
			events[i].manual = manual_reset;
			events[i].state = initial_state;
			h = i + 1;
			break;
		}
	}
	pthread_mutex_unlock(&lock);
	return h;
}

int SetEvent(unsigned int h)
{
	int ok = 0;
	pthread_mutex_lock(&lock);
	if (h >= 1 && h <= MAX_EVENTS && events[h - 1].used) {
		events[h - 1].state = 1;
		ok = 1;
		pthread_cond_broadcast(&changed);
	}
	pthread_mutex_unlock(&lock);
	return ok;
}

unsigned int WaitForSingleObject(unsigned int h, unsigned int ms)
{
	struct timespec until;
	clock_gettime(CLOCK_REALTIME, &until);
	until.tv_sec += ms / 1000;
	until.tv_nsec += (long)(ms % 1000) * 1000000L;
	if (until.tv_nsec >= 1000000000L) {
		until.tv_sec++;
		until.tv_nsec -= 1000000000L;
	}
	unsigned int result = WAIT_TIMEOUT;
	pthread_mutex_lock(&lock);
	while (h >= 1 && h <= MAX_EVENTS && events[h - 1].used) {
		if (events[h - 1].state) {
			if (!events[h - 1].manual)
				events[h - 1].state = 0;
			result = WAIT_OBJECT_0;
			break;
		}
		if (pthread_cond_timedwait(&changed, &lock, &until) != 0)
			break;
	}
	pthread_mutex_unlock(&lock);
	return result;
}

int CloseHandle(unsigned int h)
{
	int ok = 0;
	pthread_mutex_lock(&lock);
	if (h >= 1 && h <= MAX_EVENTS && events[h - 1].used) {
		events[h - 1].used = 0;
		ok = 1;
		pthread_cond_broadcast(&changed);
	}
	pthread_mutex_unlock(&lock);
	return ok;
}
