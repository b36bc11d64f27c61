/*
 * Stand-in for the Windows multimedia recorder (winmm.dll's mciSendStringA), for running the
 * phone simulator where there is no winmm.dll and no sound card. Built as libwinmm.so, which Mono
 * binds to DllImport("winmm.dll").
 *
 * It knows the four MCI commands the simulator sends:
 *   open new type waveaudio alias NAME   keeps NAME as an open device
 *   record NAME                          notes when the recording starts
 *   save NAME PATH                       writes a PCM WAV file of silence, as long as the
 *                                        recording ran, to PATH exactly as given
 *   close NAME                           forgets NAME
 * An unknown command or alias returns a non-zero MCI error.
 */
#define _GNU_SOURCE
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <time.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_SAVED 286
#define MAX_DEVICES 16
#define SAMPLE_RATE 11025

static struct device {
	char alias[64];
	int open;
	int recording;
	struct timespec started;
} devices[MAX_DEVICES];

static struct device *find(const char *alias)
{
	for (int i = 0; i < MAX_DEVICES; i++)
		if (devices[i].open && strcasecmp(devices[i].alias, alias) == 0)
			return &devices[i];
	return NULL;
}

static void put32(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }
static void put16(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; }

static int save(struct device *d, const char *path)
{
	unsigned samples = 0;
	if (d->recording) {
		struct timespec now;
		clock_gettime(CLOCK_MONOTONIC, &now);
		double seconds = (now.tv_sec - d->started.tv_sec) + (now.tv_nsec - d->started.tv_nsec) / 1e9;
		samples = (unsigned)(seconds * SAMPLE_RATE);
	}
	/* 8-bit mono PCM: silence is the middle value 0x80. */
	unsigned char header[44];
	memcpy(header, "RIFF", 4); put32(header + 4, 36 + samples); memcpy(header + 8, "WAVEfmt ", 8);
	put32(header + 16, 16); put16(header + 20, 1); put16(header + 22, 1);
	put32(header + 24, SAMPLE_RATE); put32(header + 28, SAMPLE_RATE); put16(header + 32, 1); put16(header + 34, 8);
	memcpy(header + 36, "data", 4); put32(header + 40, samples);
	FILE *f = fopen(path, "wb");
	if (f == NULL)
		return MCIERR_FILE_NOT_SAVED;
	fwrite(header, 1, sizeof header, f);
	unsigned char silence[1024];
	memset(silence, 0x80, sizeof silence);
	for (unsigned left = samples; left > 0;) {
		unsigned n = left < sizeof silence ? left : sizeof silence;
		fwrite(silence, 1, n, f);
		left -= n;
	}
	return fclose(f) == 0 ? 0 : MCIERR_FILE_NOT_SAVED;
}

unsigned mciSendStringA(const char *command, char *ret, unsigned retLength, void *callback)
{
	char verb[16] = "", alias[64] = "";
	int used = 0;
	(void)callback;
	if (ret != NULL && retLength > 0)
		ret[0] = '\0';
	if (sscanf(command, "%15s %63s %n", verb, alias, &used) < 2)
		return MCIERR_UNRECOGNIZED_COMMAND;

	if (strcasecmp(verb, "open") == 0) {
		const char *at = strcasestr(command, " alias ");
		if (at == NULL || sscanf(at + 7, "%63s", alias) != 1)
			return MCIERR_UNRECOGNIZED_COMMAND;
		for (int i = 0; i < MAX_DEVICES; i++)
			if (!devices[i].open) {
				strcpy(devices[i].alias, alias);
				devices[i].open = 1;
				devices[i].recording = 0;
				return 0;
			}
		return MCIERR_INVALID_DEVICE_NAME;
	}
	int known = strcasecmp(verb, "record") == 0 || strcasecmp(verb, "save") == 0 || strcasecmp(verb, "close") == 0;
	if (!known)
		return MCIERR_UNRECOGNIZED_COMMAND;
	struct device *d = find(alias);
	if (d == NULL)
		return MCIERR_INVALID_DEVICE_NAME;
	if (strcasecmp(verb, "record") == 0) {
		d->recording = 1;
		clock_gettime(CLOCK_MONOTONIC, &d->started);
		return 0;
	}
	if (strcasecmp(verb, "save") == 0)
		return command[used] == '\0' ? MCIERR_UNRECOGNIZED_COMMAND : save(d, command + used);
	d->open = 0;
	return 0;
}
