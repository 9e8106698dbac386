/* Stand-in for Windows' user32.dll on X11: only the three functions that Form1's "dvs" button calls.
   A window handle is the X window's id; a window's title is its WM_NAME. */
#include <stdlib.h>
#include <string.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

static Display *display(void)
{
	static Display *d;
	if (!d)
		d = XOpenDisplay(NULL);
	return d;
}

/* Walks the tree below w in order, calling found(w, name) for each named window until it returns nonzero. */
static Window walk(Window w, int (*found)(Window, const char *, void *), void *data)
{
	Window root, parent, *children, hit = 0;
	unsigned int n, i;
	char *name;
	if (!XQueryTree(display(), w, &root, &parent, &children, &n))
		return 0;
	for (i = 0; i < n && !hit; i++) {
		if (XFetchName(display(), children[i], &name)) {
			if (found(children[i], name, data))
				hit = children[i];
			XFree(name);
		}
		if (!hit)
			hit = walk(children[i], found, data);
	}
	if (children)
		XFree(children);
	return hit;
}

struct query { const char *class_name, *title; };

static int has_title(Window w, const char *name, void *data)
{
	struct query *q = data;
	XClassHint hint;
	int match = strcmp(name, q->title) == 0;
	if (match && q->class_name && XGetClassHint(display(), w, &hint)) {
		match = hint.res_class && strcmp(hint.res_class, q->class_name) == 0;
		XFree(hint.res_name);
		XFree(hint.res_class);
	}
	return match;
}

/* The first window named title (and, unless class_name is NULL, of that class); 0 when there is none. */
int FindWindowA(const char *class_name, const char *title)
{
	struct query q = { class_name, title };
	if (!display() || !title)
		return 0;
	return (int)walk(DefaultRootWindow(display()), has_title, &q);
}

/* 0 (SW_HIDE) hides the window; any other command shows and raises it. Returns whether it was visible. */
int ShowWindow(int hwnd, int cmd)
{
	XWindowAttributes a;
	int was_visible;
	if (!display() || !XGetWindowAttributes(display(), hwnd, &a))
		return 0;
	was_visible = a.map_state == IsViewable;
	if (cmd == 0)
		XUnmapWindow(display(), hwnd);
	else
		XMapRaised(display(), hwnd);
	XFlush(display());
	return was_visible;
}

struct item { int left; char *buffer; int size; int copied; };

static int nth_item(Window w, const char *name, void *data)
{
	struct item *it = data;
	(void)w;
	if (it->left-- > 0)
		return 0;
	it->copied = (int)strnlen(name, it->size - 1);
	memcpy(it->buffer, name, it->copied);
	it->buffer[it->copied] = '\0';
	return 1;
}

/* Copies the name of the dialog's item id (its named windows in tree order, from 0); returns the characters copied. */
int GetDlgItemTextA(int dialog, short id, char *buffer, short size)
{
	struct item it = { id, buffer, size, 0 };
	if (!display() || id < 0 || size <= 0)
		return 0;
	walk(dialog, nth_item, &it);
	return it.copied;
}
