/* Stand-in for Windows' kernel32.dll: only MoveFileA, which Form1 calls for every rename. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

/* Windows paths take '\' as a folder separator. */
static char *unix_path(const char *path)
{
	char *p = strdup(path), *c;
	for (c = p; *c; c++)
		if (*c == '\\')
			*c = '/';
	return p;
}

/* Renames a file; fails (0) when the source is missing or the target exists. */
int MoveFileA(const char *existing, const char *new_name)
{
	struct stat st;
	char *from = unix_path(existing), *to = unix_path(new_name);
	int ok = lstat(from, &st) == 0 && lstat(to, &st) != 0 && rename(from, to) == 0;
	free(from);
	free(to);
	return ok;
}
