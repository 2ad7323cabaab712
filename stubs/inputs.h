/* The sensors of the stand-ins: "name=value" lines in the file named by an environment
 * variable, read anew at each call. The last value given for a name counts; 0 when none. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static int input_value(const char *variable, const char *name)
{
    const char *path = getenv(variable);
    char line[128], key[32];
    int value, found = 0;
    FILE *f = path ? fopen(path, "r") : NULL;
    if (!f)
        return 0;
    while (fgets(line, sizeof line, f))
        if (sscanf(line, " %31[^= ] = %d", key, &value) == 2 && strcmp(key, name) == 0)
            found = value;
    fclose(f);
    return found;
}
