/* Stand-in for Windows' comdlg32.dll: only GetFileTitleA, which Form1 calls when a folder is opened. */
#include <string.h>

/* Copies the last part of the path into title and returns 0, or returns the size needed when size is too small. */
short GetFileTitleA(const char *file, char *title, unsigned short size)
{
	const char *name = file, *c;
	size_t need;
	for (c = file; *c; c++)
		if (*c == '\\' || *c == '/' || *c == ':')
			name = c + 1;
	need = strlen(name) + 1;
	if (need > size)
		return (short)need;
	memcpy(title, name, need);
	return 0;
}
