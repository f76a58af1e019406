/*
 * Stand-in for skeylink.dll, the driver of the Smartkey USB protection key (a device, not to be had
 * here). Built by the build with gcc as libskeylink.so, which Mono loads for "skeylink.dll".
 * It answers the calls that SKEYLINK and SKEYDRV make through smartlink(KEY_NET*), keeping the
 * key's memory in a file: SMARTKEY_FILE gives its path (default: smartkey.key beside this library).
 * A new key is blank: not initialised, no label, no password, 64 zero data bytes, a fresh serial
 * number; its model is SMARTKEY_MODEL (PR by default, NET). SMARTKEY_MODEL=NONE: no key plugged.
 * Access control is the key's own and is enforced: the data are read with the key's label, written
 * with its label and password; a network open needs both.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

/* Values shared with the VB enums SK_MODELS, SK_NET_COMMANDS, SK_COMMANDS and SK_NET_ERRORS. */
enum { SKEY_NONE = 0, SKEY_PR = 1, SKEY_NET = 2 };
enum { NET_KEY_OPEN = 0, NET_KEY_ACCESS = 1, NET_KEY_CLOSE = 2 };
enum { READING_MODE = 0, WRITING_MODE = 1, MODEL_READING_MODE = 2, SERIAL_READING_MODE = 3,
       LOCATING_MODE = 4, PROGRAMMING_MODE = 5, RESET_MODE = 6 };
enum { ST_OK = 0, ST_NONE_KEY = -1, ST_SYNT_ERR = -2, ST_LABEL_FAILED = -3, ST_PW_DATA_FAILED = -4,
       ST_HW_FAILURE = -5, ST_NET_PWD_ERR = -10, ST_NET_KEY_NOT_MAP = -12 };

#pragma pack(push, 1)
typedef struct {
    short net_command;
    int net_password;
    short lpt;
    short command;
    unsigned char label[16];
    unsigned char password[16];
    unsigned char data[64];
    short fail_counter;
    short status;
    unsigned char ext_data[352];
} KEY_NET;

typedef struct {
    char magic[4];
    unsigned char model;
    unsigned char init;
    unsigned int serial;
    unsigned char label[16];
    unsigned char password[16];
    unsigned char data[64];
} KEY_FILE;
#pragma pack(pop)

static int net_open = 0; /* a network session opened with the right label and password */

static void key_path(char *path, size_t size)
{
    const char *env = getenv("SMARTKEY_FILE");
    Dl_info info;
    if (env && *env) {
        snprintf(path, size, "%s", env);
        return;
    }
    if (dladdr((void *)key_path, &info) && info.dli_fname && strrchr(info.dli_fname, '/')) {
        int dir = (int)(strrchr(info.dli_fname, '/') - info.dli_fname);
        snprintf(path, size, "%.*s/smartkey.key", dir, info.dli_fname);
    } else {
        snprintf(path, size, "smartkey.key");
    }
}

static int save_key(const KEY_FILE *k)
{
    char path[4096];
    FILE *f;
    key_path(path, sizeof path);
    f = fopen(path, "wb");
    if (!f) return 0;
    if (fwrite(k, sizeof *k, 1, f) != 1) { fclose(f); return 0; }
    return fclose(f) == 0;
}

/* Loads the plugged key, making a blank one on first use. Returns a status. */
static int load_key(KEY_FILE *k)
{
    const char *model = getenv("SMARTKEY_MODEL");
    char path[4096];
    FILE *f;
    if (model && strcmp(model, "NONE") == 0) return ST_NONE_KEY;
    key_path(path, sizeof path);
    f = fopen(path, "rb");
    if (f) {
        size_t n = fread(k, sizeof *k, 1, f);
        fclose(f);
        if (n == 1 && memcmp(k->magic, "SKEY", 4) == 0) return ST_OK;
        return ST_HW_FAILURE;
    }
    memset(k, 0, sizeof *k);
    memcpy(k->magic, "SKEY", 4);
    k->model = (model && strcmp(model, "NET") == 0) ? SKEY_NET : SKEY_PR;
    srand((unsigned)time(NULL) ^ ((unsigned)getpid() << 16));
    k->serial = ((unsigned)rand() << 16) ^ (unsigned)rand();
    return save_key(k) ? ST_OK : ST_HW_FAILURE;
}

static int label_ok(const KEY_FILE *k, const KEY_NET *key)
{
    return k->init && memcmp(k->label, key->label, 16) == 0;
}

static int password_ok(const KEY_FILE *k, const KEY_NET *key)
{
    return memcmp(k->password, key->password, 16) == 0;
}

static short access_key(KEY_FILE *k, KEY_NET *key)
{
    switch (key->command) {
    case MODEL_READING_MODE:
        memset(key->data, 0, 64);
        key->data[0] = k->model;
        return ST_OK;
    case SERIAL_READING_MODE:
        memset(key->data, 0, 64);
        memcpy(key->data, &k->serial, 4);
        return ST_OK;
    case LOCATING_MODE:
        return label_ok(k, key) ? ST_OK : ST_LABEL_FAILED;
    case READING_MODE:
        if (k->model == SKEY_NET && !net_open) return ST_NET_KEY_NOT_MAP;
        if (!label_ok(k, key)) return ST_LABEL_FAILED;
        memcpy(key->data, k->data, 64);
        return ST_OK;
    case WRITING_MODE:
        if (k->model == SKEY_NET && !net_open) return ST_NET_KEY_NOT_MAP;
        if (!label_ok(k, key)) return ST_LABEL_FAILED;
        if (!password_ok(k, key)) return ST_PW_DATA_FAILED;
        memcpy(k->data, key->data, 64);
        return save_key(k) ? ST_OK : ST_HW_FAILURE;
    case PROGRAMMING_MODE:
        /* An initialised key takes a new label only with its own password. */
        if (k->init && !password_ok(k, key)) return ST_PW_DATA_FAILED;
        if (!k->init) memset(k->data, 0, 64);
        memcpy(k->label, key->label, 16);
        memcpy(k->password, key->password, 16);
        k->init = 1;
        return save_key(k) ? ST_OK : ST_HW_FAILURE;
    case RESET_MODE:
        k->init = 0;
        memset(k->label, 0, 16);
        memset(k->password, 0, 16);
        memset(k->data, 0, 64);
        return save_key(k) ? ST_OK : ST_HW_FAILURE;
    }
    return ST_SYNT_ERR;
}

short smartlink(KEY_NET *key)
{
    KEY_FILE k;
    short st = (short)load_key(&k);
    if (key->net_command == NET_KEY_CLOSE) {
        net_open = 0;
        st = ST_OK;
    } else if (st == ST_OK) {
        switch (key->net_command) {
        case NET_KEY_OPEN:
            net_open = 0;
            if (k.model != SKEY_NET) st = ST_NET_KEY_NOT_MAP;
            else if (!label_ok(&k, key)) st = ST_LABEL_FAILED;
            else if (!password_ok(&k, key)) st = ST_NET_PWD_ERR;
            else net_open = 1;
            break;
        case NET_KEY_ACCESS:
            st = access_key(&k, key);
            break;
        default:
            st = ST_SYNT_ERR;
        }
    }
    key->status = st;
    return st;
}

short smartlink2(KEY_NET *key)
{
    return smartlink(key);
}
