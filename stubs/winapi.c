/*
 * Stand-in for the four Windows API functions that modMain declares from kernel32 and user32
 * (GlobalAddAtomA, GlobalDeleteAtom, RegisterHotKey, UnregisterHotKey). There is no Windows
 * here, so Mono maps those DLL names to this library (see the dllmap entries in src/App.config).
 * The atom table is real: adding the same string again returns the same atom (and counts a
 * reference), deleting drops one reference and frees the atom at zero. Hotkeys are only recorded
 * per id; nothing delivers WM_HOTKEY messages.
 */
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAX_ATOMS 256
#define MAX_HOTKEYS 256
#define FIRST_ATOM 0xC000

static char *atom_name[MAX_ATOMS];
static int atom_refs[MAX_ATOMS];
static struct { int used; void *hwnd; int id, modifiers, vk; } hotkeys[MAX_HOTKEYS];

/* Atom names compare without regard to case, as on Windows. Returns 0 when the table is full. */
short GlobalAddAtomA(const char *name)
{
    int i, free_slot = -1;
    if (name == NULL || *name == '\0') return 0;
    for (i = 0; i < MAX_ATOMS; i++) {
        if (atom_name[i] != NULL && strcasecmp(atom_name[i], name) == 0) {
            atom_refs[i]++;
            return (short)(FIRST_ATOM + i);
        }
        if (atom_name[i] == NULL && free_slot < 0) free_slot = i;
    }
    if (free_slot < 0) return 0;
    atom_name[free_slot] = strdup(name);
    atom_refs[free_slot] = 1;
    return (short)(FIRST_ATOM + free_slot);
}

/* Returns 0 on success and the atom itself when it is not in the table. */
short GlobalDeleteAtom(short atom)
{
    int i = (unsigned short)atom - FIRST_ATOM;
    if (i < 0 || i >= MAX_ATOMS || atom_name[i] == NULL) return atom;
    if (--atom_refs[i] == 0) {
        free(atom_name[i]);
        atom_name[i] = NULL;
    }
    return 0;
}

/* Fails (returns 0) when the id is already registered for the same window, or the table is full. */
int RegisterHotKey(void *hwnd, int id, int modifiers, int vk)
{
    int i, free_slot = -1;
    for (i = 0; i < MAX_HOTKEYS; i++) {
        if (hotkeys[i].used && hotkeys[i].hwnd == hwnd && hotkeys[i].id == id) return 0;
        if (!hotkeys[i].used && free_slot < 0) free_slot = i;
    }
    if (free_slot < 0) return 0;
    hotkeys[free_slot].used = 1;
    hotkeys[free_slot].hwnd = hwnd;
    hotkeys[free_slot].id = id;
    hotkeys[free_slot].modifiers = modifiers;
    hotkeys[free_slot].vk = vk;
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    int i;
    for (i = 0; i < MAX_HOTKEYS; i++) {
        if (hotkeys[i].used && hotkeys[i].hwnd == hwnd && hotkeys[i].id == id) {
            hotkeys[i].used = 0;
            return 1;
        }
    }
    return 0;
}
