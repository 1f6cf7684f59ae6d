/* Stand-in for user32.dll, which Mono does not have: Mono loads this file as libuser32.so for the
   program's Lib "user32" declarations, and each function hands its call to the shared method of the
   same name in Logger32Stub.dll, the Visual Basic assembly beside this file. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <string.h>
#include <mono/jit/jit.h>
#include <mono/metadata/assembly.h>

static intptr_t call(const char *name, int count, void **args) {
    static MonoClass *user32;
    if (!user32) {
        Dl_info self;
        char path[4096];
        dladdr((void *)call, &self);
        strncpy(path, self.dli_fname, sizeof path - 20);
        path[sizeof path - 20] = 0;
        char *slash = strrchr(path, '/');
        strcpy(slash ? slash + 1 : path, "Logger32Stub.dll");
        MonoAssembly *assembly = mono_domain_assembly_open(mono_domain_get(), path);
        user32 = mono_class_from_name(mono_assembly_get_image(assembly), "Logger32Stub", "User32");
    }
    MonoMethod *method = mono_class_get_method_from_name(user32, name, count);
    return *(intptr_t *)mono_object_unbox(mono_runtime_invoke(method, NULL, args, NULL));
}

static MonoString *text(const char *s) { return s ? mono_string_new(mono_domain_get(), s) : NULL; }

intptr_t FindWindowA(const char *cls, const char *title) {
    void *args[] = { text(cls), text(title) };
    return call("FindWindow", 2, args);
}

intptr_t RegisterWindowMessageA(const char *name) {
    void *args[] = { text(name) };
    return call("RegisterWindowMessage", 1, args);
}

intptr_t PostMessageA(intptr_t hwnd, intptr_t msg, intptr_t wParam, intptr_t lParam) {
    void *args[] = { &hwnd, &msg, &wParam, &lParam };
    return call("PostMessage", 4, args);
}

intptr_t SendMessageA(intptr_t hwnd, intptr_t msg, intptr_t wParam, const char *lParam) {
    void *args[] = { &hwnd, &msg, &wParam, text(lParam) };
    return call("SendMessage", 4, args);
}
