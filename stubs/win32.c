/*
 * Stand-in for Windows' user32 and kernel32 under Mono on Linux: only the five functions that
 * the OK buttons of Form5, Form6, Form7, Form11 and Form13 call to move their confirmation box.
 * src/App.config maps the Declare names (user32, user32.dll, kernel32, kernel32.dll) here with
 * <dllmap>; the build compiles this file with gcc beside the program.
 *
 * X11 has no CBT hook: SetWindowsHookExA hands out a non-zero handle, so each form shows its
 * box as on Windows, and never calls the callback, so the box stays where the toolkit puts it.
 */
#include <stdint.h>
#include <sys/syscall.h>
#include <unistd.h>

static int last_hook;

/* GWL_HINSTANCE and every other index: no window data here. */
intptr_t GetWindowLongA(void *hwnd, int index) { return 0; }

/* The thread id of this system. */
int GetCurrentThreadId(void) { return (int) syscall(SYS_gettid); }

int SetWindowsHookExA(int id_hook, void *callback, void *module, int thread_id) { return ++last_hook; }

int UnhookWindowsHookEx(int hook) { return hook > 0 && hook <= last_hook; }

/* No window is moved: the call fails, as SetWindowPos does for a window it cannot place. */
int SetWindowPos(void *hwnd, void *after, int x, int y, int cx, int cy, int flags) { return 0; }
