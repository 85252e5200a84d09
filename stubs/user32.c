/*
 * Stand-in for Windows' user32.dll, which Linux does not have: a plain desktop that keeps a
 * table of windows so that WArranger's own code can run. It is not the Windows desktop and
 * draws nothing. Built by gcc into libuser32.so, which Mono's DllImport("user32.dll") loads.
 * Only the functions that cls_Win32's callers use are here, plus stub_SetKeyState and
 * stub_SetCursorPos, through which a test or a driver holds keys and moves the cursor.
 * Each call that changes the table prints one line to stderr.
 */
#include <stdint.h>
#include <stdio.h>

typedef struct { int x, y; } POINT;
typedef struct { int left, top, right, bottom; } RECT;

typedef struct {
    intptr_t handle;
    RECT rect;
    int minimized;
    unsigned long front;  /* larger is nearer the front */
} WINDOW;

#define MAX_WINDOWS 256

static WINDOW windows[MAX_WINDOWS];
static int window_count;
static unsigned long front_counter;
static int keys_down[256];
static POINT cursor;

static WINDOW *find_window(intptr_t handle)
{
    for (int i = 0; i < window_count; i++)
        if (windows[i].handle == handle)
            return &windows[i];
    return NULL;
}

/* A window the desktop has not seen yet is added in front of the others. */
static WINDOW *find_or_add_window(intptr_t handle)
{
    WINDOW *w = find_window(handle);
    if (w == NULL && window_count < MAX_WINDOWS) {
        w = &windows[window_count++];
        w->handle = handle;
        w->front = ++front_counter;
    }
    return w;
}

int IsIconic(intptr_t hwnd)
{
    WINDOW *w = find_window(hwnd);
    return w != NULL && w->minimized;
}

int MoveWindow(intptr_t hwnd, int x, int y, int width, int height, int repaint)
{
    WINDOW *w = find_or_add_window(hwnd);
    if (w == NULL)
        return 0;
    w->rect.left = x;
    w->rect.top = y;
    w->rect.right = x + width;
    w->rect.bottom = y + height;
    fprintf(stderr, "user32: MoveWindow(%ld, %d, %d, %d, %d)\n", (long)hwnd, x, y, width, height);
    return 1;
}

int ShowWindowAsync(intptr_t hwnd, int command)
{
    WINDOW *w = find_or_add_window(hwnd);
    if (w == NULL)
        return 0;
    if (command == 2 || command == 6 || command == 7)
        w->minimized = 1;
    else if (command == 1 || command == 3 || command == 5 || command == 9)
        w->minimized = 0;
    fprintf(stderr, "user32: ShowWindowAsync(%ld, %d)\n", (long)hwnd, command);
    return 1;
}

int BringWindowToTop(intptr_t hwnd)
{
    WINDOW *w = find_or_add_window(hwnd);
    if (w == NULL)
        return 0;
    w->front = ++front_counter;
    fprintf(stderr, "user32: BringWindowToTop(%ld)\n", (long)hwnd);
    return 1;
}

/* The high bit is set while the key is held, as Windows does. */
int GetAsyncKeyState(int key)
{
    return key >= 0 && key < 256 && keys_down[key] ? 0x8000 : 0;
}

int GetCursorPos(POINT *point)
{
    if (point == NULL)
        return 0;
    *point = cursor;
    return 1;
}

/* The front-most window, not minimized, whose rectangle holds the point; else 0. */
intptr_t WindowFromPoint(POINT point)
{
    WINDOW *found = NULL;
    for (int i = 0; i < window_count; i++) {
        WINDOW *w = &windows[i];
        if (!w->minimized && point.x >= w->rect.left && point.x < w->rect.right
            && point.y >= w->rect.top && point.y < w->rect.bottom
            && (found == NULL || w->front > found->front))
            found = w;
    }
    return found == NULL ? 0 : found->handle;
}

int GetWindowRect(intptr_t hwnd, RECT *rect)
{
    WINDOW *w = find_window(hwnd);
    if (w == NULL || rect == NULL)
        return 0;
    *rect = w->rect;
    return 1;
}

/* The stand-in's windows belong to no process or thread that it knows of. */
unsigned int GetWindowThreadProcessId(intptr_t hwnd, unsigned int *process_id)
{
    if (process_id != NULL)
        *process_id = 0;
    return 0;
}

void stub_SetKeyState(int key, int down)
{
    if (key >= 0 && key < 256)
        keys_down[key] = down;
}

void stub_SetCursorPos(int x, int y)
{
    cursor.x = x;
    cursor.y = y;
}
