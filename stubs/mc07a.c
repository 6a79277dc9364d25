/*
 * Stand-in for the motion-control board and its driver library Mc07A.dll (libMc07A.so, loaded by
 * Mono for "Mc07A.dll"). Not the driver: board 0 only, axes 0 to 5 that move at a steady 20,000
 * pulses a second on this library's own thread, input port 1 wired back to output port 1, and the
 * ready and address interrupts. Only the entry points that the three programs call.
 * MC07_LIMIT (pulses) brings the + and - limits in from their default of 100,000,000.
 */
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <unistd.h>

#define AXES 6
#define PULSES_PER_MS 20
#define IN_PORT1 0x0000
#define OUT_PORT1 0x0100
#define H_PORT_IN 0x100
#define H_PORT_OUT 0x101
#define ERR_HANDLE 1
#define ERR_PARAM 2

#define ST_DRIVE 0x01
#define ST_ERROR 0x10
#define ST_LIMIT 0x20
#define ST_SLSTOP 0x40
#define ST_FSSTOP 0x80

#define INT_RDY 0x0001
#define INT_ADR 0x0100

typedef struct { uint16_t result[4]; } MC07_S_RESULT;
typedef void (*INT_CALLBACK)(int32_t status, int32_t user_data);

typedef struct {
	INT_CALLBACK func;
	int32_t user_data;
	unsigned int event;
	uint32_t last_status;
} INT_SLOT;

typedef struct {
	int open, driving, scan_dir, quarter, origin, int_open;
	int32_t address, start, target, limit;
	uint16_t status1, stop_request, org_status;
	uint32_t error_status, settings[256], org_margin;
	uint16_t org_spec;
	INT_SLOT rdy, adr;
} AXIS;

typedef struct { INT_SLOT slot; int32_t status; } PENDING;

extern int SetEvent(unsigned int h);

static AXIS axes[AXES];
static int port_open[2];
static uint16_t out_latch;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int thread_running;

static int32_t limit_from_env(void)
{
	const char *s = getenv("MC07_LIMIT");
	return s && atol(s) > 0 ? (int32_t)atol(s) : 100000000;
}

static void queue(PENDING *list, int *n, INT_SLOT *slot, uint32_t status)
{
	slot->last_status = status;
	list[(*n)++] = (PENDING){ *slot, (int32_t)status };
}

static void end_drive(AXIS *a, uint16_t cause, PENDING *list, int *n)
{
	a->driving = 0;
	a->status1 = (a->status1 & ~ST_DRIVE) | cause;
	if (a->origin)
		a->org_status = cause & (ST_LIMIT | ST_SLSTOP | ST_FSSTOP);
	if (a->int_open)
		queue(list, n, &a->rdy, a->status1);
}

/*
 * Moves every driving axis one millisecond on, then delivers the interrupts outside the lock.
 * Ends once no axis drives; the next drive starts it again.
 */
static void *motion(void *unused)
{
	PENDING list[AXES * 4];
	for (;;) {
		int n = 0, idle = 1;
		usleep(1000);
		pthread_mutex_lock(&lock);
		for (int i = 0; i < AXES; i++) {
			AXIS *a = &axes[i];
			if (!a->driving)
				continue;
			if (a->stop_request) {
				end_drive(a, a->stop_request, list, &n);
				continue;
			}
			int dir = a->scan_dir ? a->scan_dir : (a->target > a->address) - (a->target < a->address);
			int32_t next = a->address + dir * PULSES_PER_MS;
			if (!a->scan_dir && (int64_t)(a->target - next) * dir < 0)
				next = a->target;
			for (; !a->scan_dir && a->quarter < 4; a->quarter++) {
				int32_t point = a->start + (int32_t)((int64_t)(a->target - a->start) * a->quarter / 4);
				if (dir == 0 || (int64_t)(next - point) * dir < 0)
					break;
				if (a->int_open)
					queue(list, &n, &a->adr, 1u << (a->quarter - 1));
			}
			if ((dir > 0 && next >= a->limit) || (dir < 0 && next <= -a->limit)) {
				a->address = dir > 0 ? a->limit : -a->limit;
				a->error_status = dir > 0 ? 0x1 : 0x2;
				end_drive(a, ST_LIMIT | ST_ERROR, list, &n);
				continue;
			}
			a->address = next;
			if (!a->scan_dir && next == a->target)
				end_drive(a, 0, list, &n);
			else
				idle = 0;
		}
		thread_running = !idle;
		pthread_mutex_unlock(&lock);
		for (int k = 0; k < n; k++) {
			if (list[k].slot.func)
				list[k].slot.func(list[k].status, list[k].slot.user_data);
			if (list[k].slot.event)
				SetEvent(list[k].slot.event);
		}
		if (idle)
			return unused;
	}
}

static int done(MC07_S_RESULT *r, uint16_t error)
{
	r->result[0] = r->result[2] = r->result[3] = 0;
	r->result[1] = error;
	pthread_mutex_unlock(&lock);
	return error == 0;
}

/* Takes the lock and finds the open axis of a handle (1 + axis number), or NULL. */
static AXIS *axis_of(uint32_t h)
{
	pthread_mutex_lock(&lock);
	return h >= 1 && h <= AXES && axes[h - 1].open ? &axes[h - 1] : NULL;
}

static void start_drive(AXIS *a, int scan_dir, int32_t target, int origin)
{
	a->driving = 1;
	a->stop_request = 0;
	a->scan_dir = scan_dir;
	a->start = a->address;
	a->target = target;
	a->quarter = 1;
	a->origin = origin;
	a->limit = limit_from_env();
	a->status1 = (a->status1 & ~(ST_LIMIT | ST_SLSTOP | ST_FSSTOP)) | ST_DRIVE;
	pthread_t t;
	if (!thread_running && pthread_create(&t, NULL, motion, NULL) == 0) {
		pthread_detach(t);
		thread_running = 1;
	}
}

int MC07_BOpen(uint16_t board, uint16_t axis, uint32_t *h, MC07_S_RESULT *r)
{
	pthread_mutex_lock(&lock);
	if (board != 0 || axis >= AXES)
		return done(r, ERR_PARAM);
	axes[axis].open = 1;
	*h = axis + 1;
	return done(r, 0);
}

int MC07_BClose(uint32_t h, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->open = a->int_open = 0;
	return done(r, 0);
}

int MC07_ClrError(uint32_t h, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->status1 &= ~ST_ERROR;
	a->error_status = 0;
	return done(r, 0);
}

int MC07_LWDrive(uint32_t h, uint16_t cmd, uint32_t *data, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	if (cmd == 0x80)
		a->address = 0;
	else if (cmd == 0x14)
		start_drive(a, 0, a->address + (int32_t)*data, 0);
	else if (cmd == 0x15)
		start_drive(a, 0, (int32_t)*data, 0);
	else
		a->settings[cmd & 0xFF] = *data;
	return done(r, 0);
}

int MC07_LWRDrive(uint32_t h, uint16_t cmd, uint32_t *write, uint32_t *read, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	if (cmd == 0xD8)
		*read = (uint32_t)a->address;
	else if (cmd == 0xD1)
		*read = a->error_status;
	else
		return done(r, ERR_PARAM);
	return done(r, 0);
}

int MC07_BWDriveCommand(uint32_t h, uint16_t *cmd, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	if (*cmd == 0x12 || *cmd == 0x13)
		start_drive(a, *cmd == 0x12 ? 1 : -1, 0, 0);
	else if ((*cmd == 0xFE || *cmd == 0xFF) && a->driving)
		a->stop_request = *cmd == 0xFE ? ST_SLSTOP : ST_FSSTOP;
	return done(r, 0);
}

int MC07_BRStatus1(uint32_t h, uint16_t *status, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	*status = a->status1;
	return done(r, 0);
}

int MC07_BWaitDriveCommand(uint32_t h, uint16_t wait_time, MC07_S_RESULT *r)
{
	return done(r, axis_of(h) ? 0 : ERR_HANDLE);
}

/* Origin return: the origin sensor sits at address 0. */
int MC07_Org(uint32_t h, uint16_t type, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	start_drive(a, 0, 0, 1);
	return done(r, 0);
}

int MC07_ReadOrgStatus(uint32_t h, uint16_t *status, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	*status = a->org_status;
	return done(r, 0);
}

/* The settings are kept; the origin return here, to address 0, uses none of them. */
int MC07_SetOrgSpec(uint32_t h, uint16_t spec, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->org_spec = spec;
	return done(r, 0);
}

int MC07_SetOrgMarginPulse(uint32_t h, uint32_t pulses, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->org_margin = pulses;
	return done(r, 0);
}

int MC07_BPortOpen(uint16_t board, uint16_t port, uint32_t *h, MC07_S_RESULT *r)
{
	pthread_mutex_lock(&lock);
	if (board != 0 || (port != IN_PORT1 && port != OUT_PORT1))
		return done(r, ERR_PARAM);
	port_open[port == OUT_PORT1] = 1;
	*h = port == OUT_PORT1 ? H_PORT_OUT : H_PORT_IN;
	return done(r, 0);
}

static int port_of(uint32_t h)
{
	return (h == H_PORT_IN || h == H_PORT_OUT) && port_open[h - H_PORT_IN] ? (int)(h - H_PORT_IN) : -1;
}

int MC07_BPortClose(uint32_t h, MC07_S_RESULT *r)
{
	pthread_mutex_lock(&lock);
	int p = port_of(h);
	if (p < 0)
		return done(r, ERR_HANDLE);
	port_open[p] = 0;
	return done(r, 0);
}

int MC07_BPortOut(uint32_t h, uint16_t *data, MC07_S_RESULT *r)
{
	pthread_mutex_lock(&lock);
	if (port_of(h) != 1)
		return done(r, ERR_HANDLE);
	out_latch = *data;
	return done(r, 0);
}

/* The output port reads its latch back; input port 1 reads OUT00-OUT03 through the loopback. */
int MC07_BPortIn(uint32_t h, uint16_t *data, MC07_S_RESULT *r)
{
	pthread_mutex_lock(&lock);
	int p = port_of(h);
	if (p < 0)
		return done(r, ERR_HANDLE);
	*data = p == 1 ? out_latch : out_latch & 0x0F;
	return done(r, 0);
}

/* Takes the lock and finds the registration of an interrupt factor on an open axis, or NULL. */
static INT_SLOT *slot_of(uint32_t h, uint32_t factor)
{
	AXIS *a = axis_of(h);
	return !a ? NULL : factor == INT_RDY ? &a->rdy : factor == INT_ADR ? &a->adr : NULL;
}

int MC07_SetIntCallBack(uint32_t h, uint32_t factor, INT_CALLBACK func, uint32_t user_data, MC07_S_RESULT *r)
{
	INT_SLOT *s = slot_of(h, factor);
	if (!s)
		return done(r, ERR_PARAM);
	s->func = func;
	s->user_data = (int32_t)user_data;
	return done(r, 0);
}

int MC07_SetIntEvent(uint32_t h, uint32_t factor, uint32_t event, MC07_S_RESULT *r)
{
	INT_SLOT *s = slot_of(h, factor);
	if (!s)
		return done(r, ERR_PARAM);
	s->event = event;
	return done(r, 0);
}

int MC07_ReadIntStatus(uint32_t h, uint32_t factor, uint32_t *status, MC07_S_RESULT *r)
{
	INT_SLOT *s = slot_of(h, factor);
	if (!s)
		return done(r, ERR_PARAM);
	*status = s->last_status;
	return done(r, 0);
}

int MC07_OpenDevInt(uint32_t h, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->int_open = 1;
	return done(r, 0);
}

int MC07_CloseDevInt(uint32_t h, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->int_open = 0;
	return done(r, 0);
}

int MC07_ClearIntSet(uint32_t h, MC07_S_RESULT *r)
{
	AXIS *a = axis_of(h);
	if (!a)
		return done(r, ERR_HANDLE);
	a->rdy = a->adr = (INT_SLOT){ 0 };
	return done(r, 0);
}

int32_t MC07_Signed32(uint32_t data)
{
	return (int32_t)data;
}

uint32_t MC07_Unsigned32(int32_t data)
{
	return (uint32_t)data;
}
