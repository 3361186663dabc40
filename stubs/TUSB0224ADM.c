/*
 * Stand-in for the TUSB-0224ADM unit and its Windows driver TUSB0224ADM.DLL, which can't be had here.
 * It is not the driver: it holds one simulated unit in memory for the life of the process, so that
 * the sample program's own code can run. Built with gcc as a shared library named TUSB0224ADM.DLL
 * beside App.exe, where Mono finds it.
 *
 * Settings, from the environment:
 *   TUSB0224ADM_SERIAL  serial number of the attached unit (no unit is attached when it is unset)
 *   TUSB0224ADM_VIN     volts at the Ch1 and Ch2 inputs, as "1.5,-0.25" (0,0 when unset)
 *
 * Status codes: 0 done, 1 bad argument, 2 not connected, 4 no such unit, 5 disconnect while not
 * connected, 7 connected already, 8 sampling runs.
 */
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define MAX_WAITING 1048576u

/* The unit's own calibration table: V/LSB at gain *1, *3, *10 and offsets by gain, per channel. */
static const double lsbv_gain1[2] = { 10.0 / 8388608 * 1.0012, 10.0 / 8388608 * 0.9987 };
static const int32_t offset_by_gain[2][3] = { { 123, -57, 210 }, { -88, 45, -301 } };
/* Base rates of the internal clock, Sel 0-15; Sel 16-19 are external clocks, which never run here. */
static const double base_rate[16] = { 512000, 256000, 128000, 64000, 400000, 200000, 100000, 50000,
	352864.875, 176432.4375, 88216.21875, 44108.109375, 384000, 192000, 96000, 48000 };

static int connected, sampling, triggered, soft_trigger, overflow;
static uint8_t sens[2], couple[2], gain[2], dio, sync_mode, sync_adj, clk_sel, clk_filter;
static uint8_t trg_type, trg_ch;
static uint32_t clk_div, pre_len;
static int32_t trg_level1, trg_level2;
static double start_time;
static uint64_t taken, read_pos[2], end_sample;

static double now(void)
{
	struct timespec t;
	clock_gettime(CLOCK_MONOTONIC, &t);
	return t.tv_sec + t.tv_nsec / 1e9;
}

static double lsbv(int ch, int s, int g)
{
	return lsbv_gain1[ch] / (g == 0 ? 1 : g == 1 ? 3 : 10) * (s ? 10 : 1);
}

static int32_t raw_count(int ch)
{
	double v[2] = { 0, 0 };
	const char *vin = getenv("TUSB0224ADM_VIN");
	if (vin) sscanf(vin, "%lf,%lf", &v[0], &v[1]);
	double c = round(v[ch] / lsbv(ch, sens[ch], gain[ch])) + offset_by_gain[ch][gain[ch]];
	return (int32_t)(c < -8388608 ? -8388608 : c > 8388607 ? 8388607 : c);
}

/* 4 for another serial than the unit's, 2 while the unit is not connected, else 0. */
static uint32_t check(const char *serial)
{
	const char *unit = getenv("TUSB0224ADM_SERIAL");
	if (!unit || !*unit || !serial || strcmp(serial, unit) != 0) return 4;
	return connected ? 0 : 2;
}

static int trigger_holds(void)
{
	int32_t c = raw_count(trg_ch);
	switch (trg_type) {
	case 0: return c >= trg_level1;
	case 1: return c <= trg_level1;
	case 2: return trg_level2 <= c && c <= trg_level1;
	case 3: return c < trg_level2 || c > trg_level1;
	case 4: return dio & 1;
	case 5: return !(dio & 1);
	default: return soft_trigger;
	}
}

/* Brings the sampling up to now: samples come at the clock's rate from the time passed. */
static void update(void)
{
	if (!sampling || overflow) return;
	double rate = clk_sel < 16 ? base_rate[clk_sel] / (clk_div + 1) : 0;
	taken = (uint64_t)((now() - start_time) * rate);
	if (!triggered) {
		if (taken < pre_len || !trigger_holds()) return;
		triggered = 1;
		read_pos[0] = read_pos[1] = taken - pre_len;
	}
	end_sample = taken;
	for (int ch = 0; ch < 2; ch++)
		if (end_sample - read_pos[ch] > MAX_WAITING) {
			overflow = 1;
			end_sample = read_pos[ch] + MAX_WAITING;
		}
}

uint32_t TUSB0224ADM_Connect(const char *serial)
{
	uint32_t st = check(serial);
	if (st == 2) {
		connected = 1;
		return 0;
	}
	return st == 0 ? 7 : st;
}

uint32_t TUSB0224ADM_DisConnect(const char *serial)
{
	uint32_t st = check(serial);
	if (st == 2) return 5;
	if (st == 0) connected = sampling = 0;
	return st;
}

uint32_t TUSB0224ADM_Calib_Val(const char *serial, uint8_t ch, int32_t *offset, double *lsb)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (ch > 1) return 1;
	for (int i = 0; i < 9; i++) offset[i] = offset_by_gain[ch][i % 3];
	for (int i = 0; i < 6; i++) lsb[i] = lsbv(ch, i / 3, i % 3);
	return 0;
}

uint32_t TUSB0224ADM_Dio_In(const char *serial, uint8_t *in)
{
	uint32_t st = check(serial);
	if (st == 0) *in = dio;
	return st;
}

uint32_t TUSB0224ADM_Dio_Out(const char *serial, uint8_t out)
{
	uint32_t st = check(serial);
	if (st == 0) dio = out & 0x0F;
	return st;
}

uint32_t TUSB0224ADM_SyncMode(const char *serial, uint8_t mode)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (mode > 2) return 1;
	if (sampling) return 8;
	sync_mode = mode;
	return 0;
}

uint32_t TUSB0224ADM_SyncAdj(const char *serial, uint8_t com)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (com > 2 || (com == 2 && sync_mode == 2)) return 1;
	if (sampling) return 8;
	sync_adj = com;
	return 0;
}

uint32_t TUSB0224ADM_Ad_Sample(const char *serial, int32_t *data)
{
	uint32_t st = check(serial);
	if (st) return st;
	data[0] = raw_count(0);
	data[1] = raw_count(1);
	return 0;
}

uint32_t TUSB0224ADM_Ad_IntClock(const char *serial, uint8_t sel, uint32_t div, uint8_t filter)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (sel > 19 || div > 255 || filter > 1) return 1;
	if (sampling) return 8;
	clk_sel = sel;
	clk_div = div;
	clk_filter = filter;
	return 0;
}

uint32_t TUSB0224ADM_Ad_Input(const char *serial, uint8_t ch, uint8_t s, uint8_t c, uint8_t g)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (ch > 1 || s > 1 || c > 1 || g > 2) return 1;
	if (sampling) return 8;
	sens[ch] = s;
	couple[ch] = c;
	gain[ch] = g;
	return 0;
}

uint32_t TUSB0224ADM_Ad_InputChk(const char *serial, uint8_t ch, uint8_t *s, uint8_t *c, uint8_t *g)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (ch > 1) return 1;
	*s = sens[ch];
	*c = couple[ch];
	*g = gain[ch];
	return 0;
}

uint32_t TUSB0224ADM_Smpl_TrgLevel(const char *serial, uint8_t type, uint8_t ain, int32_t level1, int32_t level2)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (type > 6 || ain > 1) return 1;
	if (sampling) return 8;
	trg_type = type;
	trg_ch = ain;
	trg_level1 = level1;
	trg_level2 = level2;
	return 0;
}

uint32_t TUSB0224ADM_Smpl_Start(const char *serial, uint32_t pre_trg_len, uint8_t ch_sel)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (sampling) return 8;
	sampling = 1;
	triggered = soft_trigger = overflow = 0;
	taken = 0;
	pre_len = pre_trg_len;
	start_time = now();
	return 0;
}

uint32_t TUSB0224ADM_Smpl_Stop(const char *serial)
{
	uint32_t st = check(serial);
	if (st == 0) sampling = 0;
	return st;
}

uint32_t TUSB0224ADM_Smpl_Status(const char *serial, uint8_t ch, uint8_t *status, uint32_t *len)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (ch > 1) return 1;
	update();
	*len = sampling && triggered ? (uint32_t)(end_sample - read_pos[ch]) : 0;
	if (!sampling) *status = 0;
	else if (overflow) *status = 4;
	else if (triggered) *status = 3;
	else *status = taken < pre_len ? 1 : 2;
	return 0;
}

uint32_t TUSB0224ADM_Smpl_Data(const char *serial, uint8_t ch, int32_t *data, uint32_t *len)
{
	uint32_t st = check(serial);
	if (st) return st;
	if (ch > 1) return 1;
	update();
	uint64_t waiting = sampling && triggered ? end_sample - read_pos[ch] : 0;
	if (*len > waiting) *len = (uint32_t)waiting;
	int32_t value = raw_count(ch);
	for (uint32_t i = 0; i < *len; i++) data[i] = value;
	read_pos[ch] += *len;
	return 0;
}

uint32_t TUSB0224ADM_Smpl_SoftTrigger(const char *serial)
{
	uint32_t st = check(serial);
	if (st == 0 && sampling) soft_trigger = 1;
	return st;
}
