/*
 * Stand-in for ole32's CoCreateInstance, which Mono calls when a ComImport class of
 * CLARITYCOMLib is made with New: there is no COM runtime here. It asks the managed
 * ClarityStub.ComFactory.Create in ClarityStub.dll, which lies beside this library, for an
 * object for the class id, and hands back the interface that was asked for.
 * Built by ClarityStub.csproj as libole32.so; LD_LIBRARY_PATH must name its folder.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <libgen.h>
#include <stdio.h>
#include <string.h>

#if defined(__i386__)
#define STDCALL __attribute__((stdcall))
#else
#define STDCALL
#endif

#define S_OK 0
#define E_FAIL ((int)0x80004005)
#define REGDB_E_CLASSNOTREG ((int)0x80040154)

typedef struct IUnknownVtbl {
    int (STDCALL *QueryInterface)(void *self, const void *iid, void **ppv);
    unsigned (STDCALL *AddRef)(void *self);
    unsigned (STDCALL *Release)(void *self);
} IUnknownVtbl;

#define MONO(ret, name, args) ret (*name) args = (ret (*) args)dlsym(RTLD_DEFAULT, "mono_" #name)

int CoCreateInstance(const void *clsid, void *outer, unsigned ctx, const void *iid, void **ppv)
{
    MONO(void *, domain_get, (void));
    MONO(void *, domain_assembly_open, (void *, const char *));
    MONO(void *, assembly_get_image, (void *));
    MONO(void *, class_from_name, (void *, const char *, const char *));
    MONO(void *, class_get_method_from_name, (void *, const char *, int));
    MONO(void *, runtime_invoke, (void *, void *, void **, void **));
    MONO(void *, object_unbox, (void *));
    Dl_info self;
    char dir[4096], path[4200];
    void *assembly, *klass, *method, *result, *exc = NULL, *unknown;
    void *args[1] = { &clsid };
    int hr;

    (void)outer;
    (void)ctx;
    *ppv = NULL;
    if (!domain_get || !dladdr((void *)CoCreateInstance, &self))
        return E_FAIL;
    snprintf(dir, sizeof dir, "%s", self.dli_fname);
    snprintf(path, sizeof path, "%s/ClarityStub.dll", dirname(dir));
    assembly = domain_assembly_open(domain_get(), path);
    klass = assembly ? class_from_name(assembly_get_image(assembly), "ClarityStub", "ComFactory") : NULL;
    method = klass ? class_get_method_from_name(klass, "Create", 1) : NULL;
    result = method ? runtime_invoke(method, NULL, args, &exc) : NULL;
    if (!result || exc)
        return E_FAIL;
    unknown = *(void **)object_unbox(result);
    if (!unknown)
        return REGDB_E_CLASSNOTREG;
    hr = (*(IUnknownVtbl **)unknown)->QueryInterface(unknown, iid, ppv);
    (*(IUnknownVtbl **)unknown)->Release(unknown);
    return hr;
}
