/* Stand-in for Windows' kernel32 profile functions, which are not to be had where there is no
 * Windows: GetPrivateProfileStringW/A and WritePrivateProfileStringW/A, the four that INIClass
 * declares. Built with gcc beside the program where the OS isn't Windows; src/App.config maps
 * kernel32 to it. Mono hands every string in as UTF-8 char* (the W forms too) and copies the
 * return buffer back, so counts are of UTF-16 characters, as INIRead's Substring takes them.
 * The file is UTF-16LE with a byte-order mark, or 8-bit text, with or without UTF-8's mark (Mono's
 * Encoding.Default, INIWrite_Ansi's, writes one); it is written back in the encoding it has. */
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct {
    char *text;
    size_t length;
    int unicode;
    const char *mark;
} Profile;

/* A line of the file: its bytes from start to end (without the line break), next after it. */
typedef struct {
    size_t start, end, next;
} Line;

static char *Convert(const char *from, const char *to, const char *in, size_t inLength, size_t *outLength)
{
    size_t capacity = inLength * 2 + 4, inLeft = inLength, outLeft = capacity;
    char *out = malloc(capacity), *inPos = (char *)in, *outPos = out;
    iconv_t converter = iconv_open(to, from);
    iconv(converter, &inPos, &inLeft, &outPos, &outLeft);
    iconv_close(converter);
    *outLength = capacity - outLeft;
    return out;
}

/* The path as the code writes it, with \ before the file name; MONO_IOMAP does not reach here. */
static char *FilePath(const char *path)
{
    char *copy = strdup(path), *at;
    for (at = copy; *at; at++)
        if (*at == '\\') *at = '/';
    return copy;
}

/* A missing file reads as empty 8-bit text. */
static Profile Load(const char *path)
{
    Profile profile = { NULL, 0, 0, "" };
    char *name = FilePath(path), *bytes = NULL;
    FILE *file = fopen(name, "rb");
    long size = 0;
    free(name);
    if (file) {
        fseek(file, 0, SEEK_END);
        size = ftell(file);
        rewind(file);
        bytes = malloc(size + 1);
        size = (long)fread(bytes, 1, size, file);
        fclose(file);
    }
    if (size >= 2 && (unsigned char)bytes[0] == 0xFF && (unsigned char)bytes[1] == 0xFE) {
        profile.text = Convert("UTF-16LE", "UTF-8", bytes + 2, size - 2, &profile.length);
        profile.unicode = 1;
        profile.mark = "\xFF\xFE";
        free(bytes);
    } else if (size >= 3 && memcmp(bytes, "\xEF\xBB\xBF", 3) == 0) {
        memmove(bytes, bytes + 3, size - 3);
        profile.text = bytes;
        profile.length = size - 3;
        profile.mark = "\xEF\xBB\xBF";
    } else {
        profile.text = bytes ? bytes : malloc(1);
        profile.length = size;
    }
    return profile;
}

static int Save(const char *path, const Profile *profile)
{
    char *name = FilePath(path), *bytes = profile->text;
    size_t length = profile->length;
    FILE *file = fopen(name, "wb");
    int saved = 0;
    free(name);
    if (profile->unicode) bytes = Convert("UTF-8", "UTF-16LE", profile->text, profile->length, &length);
    if (file) {
        saved = fwrite(profile->mark, 1, strlen(profile->mark), file) == strlen(profile->mark) && fwrite(bytes, 1, length, file) == length;
        saved = (fclose(file) == 0) && saved;
    }
    if (bytes != profile->text) free(bytes);
    return saved;
}

static Line LineAt(const Profile *profile, size_t at)
{
    Line line = { at, at, at };
    while (line.end < profile->length && profile->text[line.end] != '\n') line.end++;
    line.next = line.end < profile->length ? line.end + 1 : line.end;
    if (line.end > line.start && profile->text[line.end - 1] == '\r') line.end--;
    return line;
}

static void Trim(const char *text, size_t *start, size_t *end)
{
    while (*start < *end && (text[*start] == ' ' || text[*start] == '\t')) (*start)++;
    while (*end > *start && (text[*end - 1] == ' ' || text[*end - 1] == '\t')) (*end)--;
}

/* The name of a [section] line, or of the key of a key=value line; 0 for any other line. */
static int NameOf(const Profile *profile, Line line, int header, size_t *start, size_t *end)
{
    const char *text = profile->text;
    size_t at;
    *start = line.start;
    *end = line.end;
    Trim(text, start, end);
    if ((*start < *end && text[*start] == '[') != header) return 0;
    if (header) {
        at = ++(*start);
        while (at < *end && text[at] != ']') at++;
    } else {
        at = *start;
        while (at < *end && text[at] != '=') at++;
        if (at == *end) return 0;
    }
    *end = at;
    Trim(text, start, end);
    return 1;
}

static int NameIs(const Profile *profile, size_t start, size_t end, const char *name)
{
    return strlen(name) == end - start && strncasecmp(profile->text + start, name, end - start) == 0;
}

/* Finds the section's header line; *bodyEnd is where the next section starts (or the file ends). */
static int FindSection(const Profile *profile, const char *section, Line *header, size_t *bodyEnd)
{
    size_t at = 0, start, end;
    int found = 0;
    while (at < profile->length) {
        Line line = LineAt(profile, at);
        if (NameOf(profile, line, 1, &start, &end)) {
            if (found) {
                *bodyEnd = line.start;
                return 1;
            }
            if (NameIs(profile, start, end, section)) {
                found = 1;
                *header = line;
            }
        }
        at = line.next;
    }
    *bodyEnd = profile->length;
    return found;
}

static int FindKey(const Profile *profile, size_t from, size_t to, const char *key, Line *found)
{
    size_t start, end;
    while (from < to) {
        *found = LineAt(profile, from);
        if (NameOf(profile, *found, 0, &start, &end) && NameIs(profile, start, end, key)) return 1;
        from = found->next;
    }
    return 0;
}

/* Replaces bytes start to end of the text with the given bytes. */
static void Splice(Profile *profile, size_t start, size_t end, const char *with, size_t withLength)
{
    char *text = malloc(profile->length - (end - start) + withLength + 1);
    memcpy(text, profile->text, start);
    memcpy(text + start, with, withLength);
    memcpy(text + start + withLength, profile->text + end, profile->length - end);
    profile->length = profile->length - (end - start) + withLength;
    free(profile->text);
    profile->text = text;
}

/* How many UTF-16 characters the UTF-8 bytes make. */
static int Characters(const char *text, size_t length)
{
    int count = 0;
    size_t at;
    for (at = 0; at < length; at++) {
        unsigned char byte = (unsigned char)text[at];
        if ((byte & 0xC0) != 0x80) count += byte >= 0xF0 ? 2 : 1;
    }
    return count;
}

/* Copies what fits of the result into the buffer, not cutting a character in two; a list ends
 * with a second null character. */
static int CopyOut(char *buffer, int size, const char *result, size_t length, int list)
{
    size_t room = size - 1 - (list ? 1 : 0);
    if (size < 1 + list) return 0;
    if (length > room) {
        length = room;
        while (length > 0 && ((unsigned char)result[length] & 0xC0) == 0x80) length--;
    }
    memcpy(buffer, result, length);
    buffer[length] = '\0';
    if (list) buffer[length + 1] = '\0';
    return Characters(buffer, length);
}

static int GetProfileString(const char *section, const char *key, const char *fallback, char *buffer, int size, const char *path)
{
    Profile profile = Load(path);
    Line header, line;
    size_t bodyEnd = 0, start, end, length = 0, at, from = 0, to = 0;
    char *list;
    int count, found = section != NULL && FindSection(&profile, section, &header, &bodyEnd);
    if (section == NULL || key == NULL) {
        /* The names of the sections, or of the section's keys (none where it is missing), each
         * followed by a null character. */
        if (section == NULL) {
            to = profile.length;
        } else if (found) {
            from = header.next;
            to = bodyEnd;
        }
        list = malloc(profile.length + 1);
        for (at = from; at < to; at = line.next) {
            line = LineAt(&profile, at);
            if (NameOf(&profile, line, section == NULL, &start, &end)) {
                memcpy(list + length, profile.text + start, end - start);
                length += end - start;
                list[length++] = '\0';
            }
        }
        count = CopyOut(buffer, size, list, length, 1);
        free(list);
    } else if (found && FindKey(&profile, header.next, bodyEnd, key, &line)) {
        start = line.start;
        while (profile.text[start] != '=') start++;
        start++;
        end = line.end;
        Trim(profile.text, &start, &end);
        count = CopyOut(buffer, size, profile.text + start, end - start, 0);
    } else {
        fallback = fallback ? fallback : "";
        count = CopyOut(buffer, size, fallback, strlen(fallback), 0);
    }
    free(profile.text);
    return count;
}

static int WriteProfileString(const char *section, const char *key, const char *value, const char *path)
{
    Profile profile = Load(path);
    Line header, line;
    size_t bodyEnd, at, length;
    char *entry;
    const char *lineBreak;
    int saved, found;
    if (section == NULL) {
        free(profile.text);
        return 0;
    }
    found = FindSection(&profile, section, &header, &bodyEnd);
    length = strlen(section) + (key ? strlen(key) : 0) + (value ? strlen(value) : 0) + 10;
    entry = malloc(length);
    if (key == NULL) {
        /* A null key deletes the whole section. */
        if (found) Splice(&profile, header.start, bodyEnd, "", 0);
    } else if (found && FindKey(&profile, header.next, bodyEnd, key, &line)) {
        /* A null value deletes the key. */
        if (value == NULL) {
            Splice(&profile, line.start, line.next, "", 0);
        } else {
            snprintf(entry, length, "%s=%s", key, value);
            Splice(&profile, line.start, line.end, entry, strlen(entry));
        }
    } else if (value != NULL) {
        at = profile.length;
        if (found) {
            /* After the section's last line that isn't blank. */
            for (at = header.next; at < bodyEnd; at = line.next) {
                line = LineAt(&profile, at);
                if (line.end > line.start) header = line;
            }
            at = header.next;
        }
        lineBreak = at > 0 && profile.text[at - 1] != '\n' ? "\r\n" : "";
        if (found)
            snprintf(entry, length, "%s%s=%s\r\n", lineBreak, key, value);
        else
            snprintf(entry, length, "%s[%s]\r\n%s=%s\r\n", lineBreak, section, key, value);
        Splice(&profile, at, at, entry, strlen(entry));
    }
    saved = Save(path, &profile);
    free(entry);
    free(profile.text);
    return saved;
}

int GetPrivateProfileStringW(const char *section, const char *key, const char *fallback, char *buffer, int size, const char *path)
{
    return GetProfileString(section, key, fallback, buffer, size, path);
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *fallback, char *buffer, int size, const char *path)
{
    return GetProfileString(section, key, fallback, buffer, size, path);
}

int WritePrivateProfileStringW(const char *section, const char *key, const char *value, const char *path)
{
    return WriteProfileString(section, key, value, path);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *path)
{
    return WriteProfileString(section, key, value, path);
}
