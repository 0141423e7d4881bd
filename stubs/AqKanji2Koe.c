/* Stand-in for the AqKanji2Koe kanji-to-phonetic-text library (AqKanji2Koe.dll), which is not
   to be had here. Convert hands the text (UTF-8 under Mono) to Debian's kakasi and returns the
   hiragana it reads out; Create and Release manage a handle. */
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/wait.h>

void *AqKanji2Koe_Create(const char *pathDic, int *err)
{
    (void)pathDic;
    *err = 0;
    return malloc(1);
}

void AqKanji2Koe_Release(void *handle)
{
    free(handle);
}

int AqKanji2Koe_Convert(void *handle, const char *kanji, char *koe, int nBufKoe)
{
    int in[2], out[2], status, n = 0, r;
    pid_t pid;
    if (handle == NULL || kanji == NULL || koe == NULL || nBufKoe <= 0)
        return 1;
    if (pipe(in) != 0 || pipe(out) != 0)
        return 2;
    pid = fork();
    if (pid < 0)
        return 2;
    if (pid == 0) {
        dup2(in[0], 0); dup2(out[1], 1);
        close(in[0]); close(in[1]); close(out[0]); close(out[1]);
        execlp("kakasi", "kakasi", "-JH", "-KH", "-iutf8", "-outf8", (char *)NULL);
        _exit(127);
    }
    close(in[0]); close(out[1]);
    if (write(in[1], kanji, strlen(kanji)) < 0)
        n = -1;
    close(in[1]);
    while (n >= 0 && n < nBufKoe - 1 && (r = read(out[0], koe + n, nBufKoe - 1 - n)) > 0)
        n += r;
    close(out[0]);
    waitpid(pid, &status, 0);
    if (n < 0 || !WIFEXITED(status) || WEXITSTATUS(status) != 0)
        return 3;
    while (n > 0 && (koe[n - 1] == '\n' || koe[n - 1] == '\r'))
        n--;
    koe[n] = '\0';
    return 0;
}
