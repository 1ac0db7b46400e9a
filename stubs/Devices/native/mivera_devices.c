/* Native stand-in for the reader DLLs MiveRa P/Invokes: MasterRD.dll, MF_API.dll and EasyPOD.DLL.
 * Mono cannot P/Invoke into a managed assembly, so this small library exports those DLLs' function
 * names and hands every call, unchanged, to the Visual Basic stand-in in Devices.dll (classes
 * Devices.MasterRD, Devices.MF_API, Devices.EasyPOD), using Mono's embedding API of the running mono.
 * It holds no logic of its own. Build: gcc -shared -fPIC -O2 -o libmivera_devices.so mivera_devices.c -ldl
 * Map: MiveRa.exe.config  <dllmap dll="MasterRD.dll" target="libmivera_devices.so"/> (same for the others). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <string.h>

/* Mono embedding API, resolved from the mono process that loads this library. */
extern void *mono_get_root_domain(void);
extern void *mono_thread_attach(void *domain);
extern void *mono_assembly_name_new(const char *name);
extern void *mono_assembly_loaded(void *aname);
extern void *mono_domain_assembly_open(void *domain, const char *path);
extern void *mono_assembly_get_image(void *assembly);
extern void *mono_class_from_name(void *image, const char *name_space, const char *name);
extern void *mono_class_get_method_from_name(void *klass, const char *name, int param_count);
extern void *mono_runtime_invoke(void *method, void *obj, void **params, void **exc);
extern void *mono_object_unbox(void *obj);
extern void *mono_threads_enter_gc_unsafe_region(void **stackdata);
extern void mono_threads_exit_gc_unsafe_region(void *cookie, void **stackdata);

static void *devices_image(void)
{
    static void *image;
    if (!image) {
        void *assembly = mono_assembly_loaded(mono_assembly_name_new("Devices"));
        if (!assembly) {
            /* Devices.dll lies beside this library (the program's folder). */
            Dl_info info;
            char path[4096];
            char *slash;
            dladdr((void *)devices_image, &info);
            snprintf(path, sizeof path - 16, "%s", info.dli_fname);
            slash = strrchr(path, '/');
            strcpy(slash ? slash + 1 : path, "Devices.dll");
            assembly = mono_domain_assembly_open(mono_get_root_domain(), path);
        }
        if (assembly)
            image = mono_assembly_get_image(assembly);
    }
    return image;
}

/* Calls the Shared Function <name> of Devices.<cls> with n arguments; -1 when it can't be called. */
static int call(const char *cls, const char *name, int n, void **args)
{
    void *image, *klass, *method, *result, *exc = NULL, *stackdata, *cookie;
    int value = -1;
    /* A P/Invoke runs in the runtime's GC-safe (blocking) state; calls back into it need the unsafe one. */
    cookie = mono_threads_enter_gc_unsafe_region(&stackdata);
    mono_thread_attach(mono_get_root_domain());
    image = devices_image();
    klass = image ? mono_class_from_name(image, "Devices", cls) : NULL;
    method = klass ? mono_class_get_method_from_name(klass, name, n) : NULL;
    if (method) {
        result = mono_runtime_invoke(method, NULL, args, &exc);
        if (!exc && result)
            value = *(int *)mono_object_unbox(result);
    }
    mono_threads_exit_gc_unsafe_region(cookie, &stackdata);
    return value;
}

#define ARGS(...) void *a[] = {__VA_ARGS__}

/* MasterRD.dll (src/mo_declare.vb) */
int rf_init_com(int port, int baud) { ARGS(&port, &baud); return call("MasterRD", "rf_init_com", 2, a); }
int rf_ClosePort(void) { return call("MasterRD", "rf_ClosePort", 0, NULL); }
int rf_request(short icdev, unsigned char model, short *TagType) { ARGS(&icdev, &model, &TagType); return call("MasterRD", "rf_request", 3, a); }
int rf_anticoll(short icdev, unsigned char bcnt, unsigned char *ppsnr, unsigned char *pRLength) { ARGS(&icdev, &bcnt, &ppsnr, &pRLength); return call("MasterRD", "rf_anticoll", 4, a); }
int rf_select(short icdev, unsigned char *pSnr, unsigned char srclen, unsigned char *size) { ARGS(&icdev, &pSnr, &srclen, &size); return call("MasterRD", "rf_select", 4, a); }
int rf_M1_authentication2(short icdev, unsigned char model, unsigned char block, unsigned char *key) { ARGS(&icdev, &model, &block, &key); return call("MasterRD", "rf_M1_authentication2", 4, a); }
int rf_M1_read(short icdev, unsigned char block, unsigned char *buff, unsigned char *pLen) { ARGS(&icdev, &block, &buff, &pLen); return call("MasterRD", "rf_M1_read", 4, a); }
int rf_M1_write(short icdev, unsigned char block, unsigned char *buff) { ARGS(&icdev, &block, &buff); return call("MasterRD", "rf_M1_write", 3, a); }
int rf_halt(short icdev) { ARGS(&icdev); return call("MasterRD", "rf_halt", 1, a); }

/* MF_API.dll (src/mo_declare_MF.vb) */
int MF_InitComm(const char *port, int baud) { ARGS(&port, &baud); return call("MF_API", "MF_InitComm", 2, a); }
int MF_ExitComm(void) { return call("MF_API", "MF_ExitComm", 0, NULL); }
int MF_Request(int icdev, int mode, unsigned char *TagType) { ARGS(&icdev, &mode, &TagType); return call("MF_API", "MF_Request", 3, a); }
int MF_Anticoll(int icdev, unsigned char *Snr) { ARGS(&icdev, &Snr); return call("MF_API", "MF_Anticoll", 2, a); }

/* EasyPOD.DLL (src/EasyPOD.vb) */
int ConnectPOD(void *pod, int index) { ARGS(&pod, &index); return call("EasyPOD", "ConnectPOD", 2, a); }
int DisconnectPOD(void *pod) { ARGS(&pod); return call("EasyPOD", "DisconnectPOD", 1, a); }
int ClearPODBuffer(void *pod) { ARGS(&pod); return call("EasyPOD", "ClearPODBuffer", 1, a); }
int WriteData(void *pod, unsigned char *data, int toWrite, int *written) { ARGS(&pod, &data, &toWrite, &written); return call("EasyPOD", "WriteData", 4, a); }
int ReadData(void *pod, unsigned char *data, int toRead, int *read) { ARGS(&pod, &data, &toRead, &read); return call("EasyPOD", "ReadData", 4, a); }
