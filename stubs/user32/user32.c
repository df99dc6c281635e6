/* Stand-in for the Windows user32.dll under Mono on Linux: only the functions DralaLio calls,
 * over Xlib. A window handle is an X window id. Mono gives each Form a top-level X window that
 * carries the title and a client child window (Form.Handle); functions that act on a program's
 * window work on its top-level ancestor. The owning process id comes from the X-Resource
 * extension. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/extensions/XRes.h>
#include <pthread.h>
#include <stdint.h>
#include <string.h>

typedef int (*EnumProc)(void *hwnd, void *lparam);
typedef struct { int left, top, right, bottom; } RECT;
typedef struct { int x, y; } POINT;
typedef struct { int length, flags, showCmd; POINT ptMin, ptMax; int rcX, rcY, rcW, rcH; } WINDOWPLACEMENT;

static Display *dpy;
static pthread_mutex_t trava = PTHREAD_MUTEX_INITIALIZER;
static int erro_x;

static int ignora_erro(Display *d, XErrorEvent *e) { (void)d; (void)e; erro_x = 1; return 0; }

static Display *abre(void) {
    if (!dpy) {
        dpy = XOpenDisplay(NULL);
        XSetErrorHandler(ignora_erro);
    }
    erro_x = 0;
    return dpy;
}

/* Janela de primeiro nível (filha da raiz) que contém w */
static Window topo(Window w) {
    Window raiz, pai, *filhos;
    unsigned int n;
    while (w) {
        if (!XQueryTree(dpy, w, &raiz, &pai, &filhos, &n)) return 0;
        if (filhos) XFree(filhos);
        if (pai == raiz) return w;
        w = pai;
    }
    return 0;
}

int EnumChildWindows(void *pai, EnumProc cb, void *lparam) {
    Window raiz, p, *filhos = NULL;
    unsigned int n = 0, i;
    pthread_mutex_lock(&trava);
    if (!abre()) { pthread_mutex_unlock(&trava); return 0; }
    XQueryTree(dpy, pai ? (Window)(uintptr_t)pai : DefaultRootWindow(dpy), &raiz, &p, &filhos, &n);
    XSync(dpy, False);
    pthread_mutex_unlock(&trava);
    for (i = 0; i < n; i++)
        if (!cb((void *)(uintptr_t)filhos[i], lparam)) break;
    if (filhos) XFree(filhos);
    return 1;
}

unsigned int GetWindowThreadProcessId(void *hwnd, unsigned int *pid) {
    XResClientIdSpec spec;
    long num = 0;
    XResClientIdValue *ids = NULL;
    unsigned int r = 0;
    long i;
    pthread_mutex_lock(&trava);
    if (abre()) {
        spec.client = (XID)(uintptr_t)hwnd;
        spec.mask = XRES_CLIENT_ID_PID_MASK;
        if (XResQueryClientIds(dpy, 1, &spec, &num, &ids) == Success) {
            for (i = 0; i < num; i++) {
                pid_t p = XResGetClientPid(&ids[i]);
                if (p > 0) r = (unsigned int)p;
            }
            XResClientIdsDestroy(num, ids);
        }
    }
    pthread_mutex_unlock(&trava);
    if (pid) *pid = r;
    return r;
}

/* Título: o da própria janela ou o do primeiro ancestral que tiver um */
static int titulo(Window w, char *buf, int max) {
    Window raiz, pai, *filhos;
    unsigned int n;
    while (w) {
        XTextProperty prop;
        if (XGetWMName(dpy, w, &prop) && prop.value && prop.nitems) {
            int len = prop.nitems < (unsigned long)(max - 1) ? (int)prop.nitems : max - 1;
            memcpy(buf, prop.value, len);
            buf[len] = 0;
            XFree(prop.value);
            return len;
        }
        if (!XQueryTree(dpy, w, &raiz, &pai, &filhos, &n)) return 0;
        if (filhos) XFree(filhos);
        if (pai == raiz) return 0;
        w = pai;
    }
    return 0;
}

int GetWindowText(void *hwnd, char *texto, int max) {
    int r = 0;
    if (max <= 0) return 0;
    texto[0] = 0;
    pthread_mutex_lock(&trava);
    if (abre()) r = titulo((Window)(uintptr_t)hwnd, texto, max);
    pthread_mutex_unlock(&trava);
    return r;
}
int GetWindowTextA(void *hwnd, char *texto, int max) { return GetWindowText(hwnd, texto, max); }

static int retangulo(Window w, RECT *r) {
    XWindowAttributes a;
    Window filho;
    int x = 0, y = 0;
    if (!XGetWindowAttributes(dpy, w, &a)) return 0;
    XTranslateCoordinates(dpy, w, a.root, 0, 0, &x, &y, &filho);
    r->left = x; r->top = y; r->right = x + a.width; r->bottom = y + a.height;
    return !erro_x;
}

void GetWindowRect(void *hwnd, RECT *r) {
    memset(r, 0, sizeof *r);
    pthread_mutex_lock(&trava);
    if (abre()) retangulo((Window)(uintptr_t)hwnd, r);
    pthread_mutex_unlock(&trava);
}

/* showCmd: 1 visível, 2 minimizada (não mapeada) */
int GetWindowPlacement(void *hwnd, WINDOWPLACEMENT *wp) {
    XWindowAttributes a;
    RECT r = {0, 0, 0, 0};
    int ok = 0;
    if (wp->length != sizeof(WINDOWPLACEMENT)) return 0; /* como no Windows: length é obrigatório */
    pthread_mutex_lock(&trava);
    if (abre()) {
        Window t = topo((Window)(uintptr_t)hwnd);
        if (t && XGetWindowAttributes(dpy, t, &a)) {
            retangulo(t, &r);
            wp->showCmd = a.map_state == IsViewable ? 1 : 2;
            wp->rcX = r.left; wp->rcY = r.top; wp->rcW = r.right - r.left; wp->rcH = r.bottom - r.top;
            ok = 1;
        }
    }
    pthread_mutex_unlock(&trava);
    return ok;
}

int ShowWindowAsync(void *hwnd, int cmd) {
    int ok = 0;
    pthread_mutex_lock(&trava);
    if (abre()) {
        Window t = topo((Window)(uintptr_t)hwnd);
        if (t) {
            if (cmd == 0) XUnmapWindow(dpy, t);
            else if (cmd == 2 || cmd == 6 || cmd == 7) XIconifyWindow(dpy, t, DefaultScreen(dpy));
            else XMapRaised(dpy, t);
            XFlush(dpy);
            ok = 1;
        }
    }
    pthread_mutex_unlock(&trava);
    return ok;
}

int SetForegroundWindow(void *hwnd) {
    int ok = 0;
    pthread_mutex_lock(&trava);
    if (abre()) {
        Window t = topo((Window)(uintptr_t)hwnd);
        if (t) {
            XRaiseWindow(dpy, t);
            XSetInputFocus(dpy, t, RevertToParent, CurrentTime);
            XSync(dpy, False);
            ok = !erro_x;
        }
    }
    pthread_mutex_unlock(&trava);
    return ok;
}

void *GetForegroundWindow(void) {
    Window w = 0;
    int volta;
    pthread_mutex_lock(&trava);
    if (abre()) {
        XGetInputFocus(dpy, &w, &volta);
        if (w == PointerRoot || w == None) w = 0;
        else w = topo(w);
    }
    pthread_mutex_unlock(&trava);
    return (void *)(uintptr_t)w;
}

int IsWindow(void *hwnd) {
    XWindowAttributes a;
    int ok = 0;
    pthread_mutex_lock(&trava);
    if (abre() && hwnd) ok = XGetWindowAttributes(dpy, (Window)(uintptr_t)hwnd, &a) && !erro_x;
    pthread_mutex_unlock(&trava);
    return ok;
}

/* A janela mais interna sob o ponto (coordenadas da tela) */
void *WindowFromPoint(POINT pt) {
    Window w = 0;
    pthread_mutex_lock(&trava);
    if (abre()) {
        Window raiz = DefaultRootWindow(dpy), atual = raiz, filho = 0;
        int x, y;
        while (XTranslateCoordinates(dpy, raiz, atual, pt.x, pt.y, &x, &y, &filho) && filho) atual = filho;
        w = atual == raiz ? 0 : atual;
    }
    pthread_mutex_unlock(&trava);
    return (void *)(uintptr_t)w;
}
