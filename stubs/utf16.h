/* UTF-16 strings (what Mono hands over for wide-string parameters) to UTF-8, for the characters of
 * the Basic Multilingual Plane; NULL stays NULL. Shared by the stand-ins. */
#include <stddef.h>
#include <stdint.h>

static const char *utf8(const uint16_t *s, char *out, size_t size) {
    size_t n = 0;
    if (!s) return NULL;
    for (; *s && n + 4 < size; s++) {
        if (*s < 0x80) out[n++] = (char)*s;
        else if (*s < 0x800) { out[n++] = 0xC0 | *s >> 6; out[n++] = 0x80 | (*s & 0x3F); }
        else { out[n++] = 0xE0 | *s >> 12; out[n++] = 0x80 | (*s >> 6 & 0x3F); out[n++] = 0x80 | (*s & 0x3F); }
    }
    out[n] = 0;
    return out;
}
