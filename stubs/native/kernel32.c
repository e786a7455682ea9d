/*
 * Stand-in for the three kernel32.dll calls of AlneNix's CNVRTime, built for Mono, which maps
 * DllImport("kernel32.dll") here (AlneNix.dll.config). GetTimeZoneInformation reports this
 * machine's time zone; SetTimeZoneInformation and SetLocalTime leave the machine's zone and
 * clock as they are and return FALSE.
 */
#include <stdint.h>
#include <string.h>
#include <time.h>

typedef struct {
    int16_t year, month, dayOfWeek, day, hour, minute, second, milliseconds;
} SYSTEMTIME;

typedef struct {
    int32_t bias;
    uint16_t standardName[32];
    SYSTEMTIME standardDate;
    int32_t standardBias;
    uint16_t daylightName[32];
    SYSTEMTIME daylightDate;
    int32_t daylightBias;
} TIME_ZONE_INFORMATION;

static void copy_name(uint16_t *dst, const char *src)
{
    memset(dst, 0, 32 * sizeof(uint16_t));
    for (int i = 0; i < 31 && src && src[i]; i++) dst[i] = (uint8_t)src[i];
}

/* The change into isdst this year, as Windows writes it: month, weekday, its n-th week (5 = last). */
static void transition(int isdst, SYSTEMTIME *st)
{
    time_t now = time(NULL);
    struct tm tm;
    localtime_r(&now, &tm);
    struct tm jan = {0};
    jan.tm_year = tm.tm_year;
    jan.tm_mday = 1;
    jan.tm_isdst = -1;
    time_t t = mktime(&jan);
    int prev = -1;
    for (int h = 0; h < 366 * 24; h++, t += 3600) {
        localtime_r(&t, &tm);
        if (prev >= 0 && prev != tm.tm_isdst && tm.tm_isdst == isdst) {
            time_t before = t - 3600;
            struct tm b;
            localtime_r(&before, &b);
            st->month = (int16_t)(b.tm_mon + 1);
            st->dayOfWeek = (int16_t)b.tm_wday;
            st->day = (int16_t)((b.tm_mday + 6) / 7);
            struct tm end = {0};
            end.tm_year = b.tm_year;
            end.tm_mon = b.tm_mon + 1;
            end.tm_isdst = -1;
            mktime(&end); /* day 0 of the next month: the last day of this one */
            if (b.tm_mday + 7 > end.tm_mday) st->day = 5;
            st->hour = (int16_t)(b.tm_hour + 1);
            return;
        }
        prev = tm.tm_isdst;
    }
}

int GetTimeZoneInformation(TIME_ZONE_INFORMATION *tzi)
{
    tzset();
    memset(tzi, 0, sizeof *tzi);
    tzi->bias = (int32_t)(timezone / 60);
    copy_name(tzi->standardName, tzname[0]);
    copy_name(tzi->daylightName, tzname[1]);
    if (!daylight) return 0; /* TIME_ZONE_ID_UNKNOWN */
    tzi->daylightBias = -60;
    transition(0, &tzi->standardDate);
    transition(1, &tzi->daylightDate);
    time_t now = time(NULL);
    struct tm tm;
    localtime_r(&now, &tm);
    return tm.tm_isdst > 0 ? 2 : 1; /* TIME_ZONE_ID_DAYLIGHT : TIME_ZONE_ID_STANDARD */
}

int SetTimeZoneInformation(const TIME_ZONE_INFORMATION *tzi) { return 0; }

int SetLocalTime(const SYSTEMTIME *st) { return 0; }
