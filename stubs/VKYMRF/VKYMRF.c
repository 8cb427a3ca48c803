/* Stand-in for the vendor's VKYMRF.dll and the USB card encoder behind it, so that the form can
 * run under Mono. It is not the vendor's code: it keeps the card lying on each encoder in a plain
 * file, one per channel, in the folder named by VKYMRF_DIR (the current folder when it is unset):
 * USB001 is channel 1 and USB002 channel 2. No file means no encoder on that channel (-5), an
 * empty file an encoder with no card on it (-2). Otherwise the file's one line is the card:
 *   ID                                             a blank card
 *   ID TYPE COID                                   a card of another type (TYPE above 0)
 *   ID 0 COID LOCKID ISSUE EXPIRY LLOCK CARDNO DAI  a guest card
 * ID is the card's fixed ID (10 hex digits), COID the hotel code in hex, ISSUE and EXPIRY are
 * yyyyMMddHHmm. The card's serial is its ID, cut to its last 8 characters on channel 2. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

typedef struct {
    char id[16], coid[16], lockid[16], issue[16], expiry[16];
    int fields, type, llock, cardno, dai;
} card;

static FILE *open_encoder(int usbflag, const char *mode) {
    char path[4096];
    const char *dir = getenv("VKYMRF_DIR");
    snprintf(path, sizeof path, "%s/USB%03d", dir && *dir ? dir : ".", usbflag);
    return fopen(path, mode);
}

/* 0 with the card read into c, -5 with no encoder, -2 with no card on it. */
static int read_card(int usbflag, card *c) {
    char line[256] = "";
    FILE *f = open_encoder(usbflag, "r");
    if (!f) return -5;
    if (!fgets(line, sizeof line, f)) line[0] = 0;
    fclose(f);
    memset(c, 0, sizeof *c);
    c->fields = sscanf(line, "%15s %d %15s %15s %15s %15s %d %d %d", c->id, &c->type, c->coid,
                       c->lockid, c->issue, c->expiry, &c->llock, &c->cardno, &c->dai);
    return c->fields >= 1 ? 0 : -2;
}

static int blank(const card *c) { return c->fields < 3; }

static int other_hotel(const card *c, int coid) { return strtol(c->coid, NULL, 16) != coid; }

/* The card's line, as its file holds it. */
static void format_card(const card *c, char *s, size_t n) {
    if (blank(c))
        snprintf(s, n, "%s", c->id);
    else if (c->type)
        snprintf(s, n, "%s %d %s", c->id, c->type, c->coid);
    else
        snprintf(s, n, "%s 0 %s %s %s %s %d %d %d", c->id, c->coid, c->lockid, c->issue, c->expiry,
                 c->llock, c->cardno, c->dai);
}

static void write_card(int usbflag, const card *c) {
    char line[256];
    FILE *f = open_encoder(usbflag, "w");
    if (!f) return;
    format_card(c, line, sizeof line);
    fprintf(f, "%s\n", line);
    fclose(f);
}

static const char *serial(const card *c, int usbflag) {
    size_t n = strlen(c->id);
    return usbflag == 2 && n > 8 ? c->id + n - 8 : c->id;
}

int Buzzervy(int usbflag, int sc) {
    card c;
    if (read_card(usbflag, &c) == -5) return -5;
    fprintf(stderr, "VKYMRF: encoder USB%03d beeps, sc %d\n", usbflag, sc);
    return 0;
}

int Getcoidvy(int usbflag, char *coid) {
    card c;
    int st = read_card(usbflag, &c);
    if (st) return st;
    if (blank(&c)) return -4;
    strcpy(coid, c.coid);
    return 0;
}

int ReadCardID_T5557vy(int usbflag, char *guid) {
    card c;
    int st = read_card(usbflag, &c);
    if (!st) strcpy(guid, c.id);
    return st;
}

/* carddata is the serial followed by the guest fields written, packed as in lockinfo. */
int writeguestcardvy(int usbflag, int dlsCoID, int cardno, int dai, unsigned char llock,
                     const char *etime, const char *lockid, char *carddata) {
    card c;
    time_t now = time(NULL);
    int st = read_card(usbflag, &c);
    if (st) return st;
    c.fields = 9;
    c.type = 0;
    snprintf(c.coid, sizeof c.coid, "%X", dlsCoID);
    snprintf(c.lockid, sizeof c.lockid, "%s", lockid);
    strftime(c.issue, sizeof c.issue, "%Y%m%d%H%M", localtime(&now));
    snprintf(c.expiry, sizeof c.expiry, "20%.10s", etime);
    c.llock = llock;
    c.cardno = cardno;
    c.dai = dai;
    write_card(usbflag, &c);
    snprintf(carddata, 128, "%s%s%s%s%s%d%X%02X", serial(&c, usbflag), c.coid, c.lockid, c.issue,
             c.expiry, c.llock, cardno, dai);
    return 0;
}

int GetGuestCardinfovy(int usbflag, int dlscoid, char *carddata, char *lockinfo) {
    card c;
    int st = read_card(usbflag, &c);
    if (st) return st;
    if (blank(&c)) return -4;
    if (c.type) return c.type;
    if (other_hotel(&c, dlscoid)) return -3;
    format_card(&c, carddata, 128);
    snprintf(lockinfo, 128, "%s%s%s%d%X%s", c.lockid, c.issue, c.expiry, c.llock, c.cardno,
             serial(&c, usbflag));
    return 0;
}

int CardErasevy(int usbflag, int dlsCoID, char *carddata) {
    card c;
    int st = read_card(usbflag, &c);
    if (st) return st;
    if (!blank(&c) && other_hotel(&c, dlsCoID)) return -3;
    format_card(&c, carddata, 128);
    c.fields = 1;
    write_card(usbflag, &c);
    return 0;
}
