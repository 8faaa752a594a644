/* A stand-in for Windows' advapi32.dll: the token calls succeed, and CreateProcessAsUserW starts the program here (a .exe through mono). */
#include <iconv.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

typedef struct {
    void *hProcess, *hThread;
    int dwProcessId, dwThreadId;
} PROCESS_INFORMATION;

int OpenProcessToken(void *process, int access, void **token)
{
    (void)process;
    (void)access;
    *token = (void *)1;
    return 1;
}

/* UTF-16 from Mono to UTF-8, with Windows' backslashes turned into '/'. */
static char *unix_text(const uint16_t *text)
{
    size_t length = 0, in_left, out_left;
    char *in, *out, *result, *c;
    iconv_t cd;
    if (!text)
        return NULL;
    while (text[length])
        length++;
    in = (char *)text;
    in_left = length * 2;
    out_left = length * 4 + 1;
    result = out = calloc(out_left, 1);
    cd = iconv_open("UTF-8", "UTF-16LE");
    iconv(cd, &in, &in_left, &out, &out_left);
    iconv_close(cd);
    for (c = result; *c; c++)
        if (*c == '\\')
            *c = '/';
    return result;
}

/* Splits a command line into arguments; double quotes group. */
static char **arguments(char *line)
{
    char **argv = calloc(strlen(line) + 2, sizeof *argv);
    int argc = 1, quoted = 0;
    char *out = line;
    argv[0] = "mono";
    while (*line) {
        while (*line == ' ')
            line++;
        if (!*line)
            break;
        argv[argc++] = out;
        for (; *line && (quoted || *line != ' '); line++) {
            if (*line == '"')
                quoted = !quoted;
            else
                *out++ = *line;
        }
        if (*line)
            line++;
        *out++ = 0;
    }
    return argv;
}

int CreateProcessAsUserW(void *token, const uint16_t *application, const uint16_t *command_line, void *process_attributes,
                         void *thread_attributes, int inherit_handles, int flags, void *environment,
                         const uint16_t *current_directory, void *startup_info, PROCESS_INFORMATION *information)
{
    char *line = unix_text(command_line), *folder = unix_text(current_directory);
    char **all = arguments(line), **argv = all;
    size_t length = argv[1] ? strlen(argv[1]) : 0;
    int pipe_ends[2];
    pid_t middle, child = -1;
    /* A .exe runs through mono; anything else runs as it is. */
    if (length < 4 || strcasecmp(argv[1] + length - 4, ".exe") != 0)
        argv++;
    if (!argv[0] || pipe(pipe_ends) != 0) {
        free(line);
        free(folder);
        free(all);
        return 0;
    }
    /* Started through a middle process that ends at once, so the program leaves no zombie behind. */
    middle = fork();
    if (middle == 0) {
        child = fork();
        if (child == 0) {
            close(pipe_ends[0]);
            close(pipe_ends[1]);
            if (folder && *folder)
                chdir(folder);
            execvp(argv[0], argv);
            _exit(127);
        }
        write(pipe_ends[1], &child, sizeof child);
        _exit(0);
    }
    close(pipe_ends[1]);
    read(pipe_ends[0], &child, sizeof child);
    close(pipe_ends[0]);
    waitpid(middle, NULL, 0);
    free(line);
    free(folder);
    free(all);
    information->hProcess = information->hThread = NULL;
    information->dwProcessId = information->dwThreadId = child;
    return child > 0;
}
