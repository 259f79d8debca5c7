/* Stand-in for Video for Windows' capture driver (avicap32.dll) and the user32 window calls that
 * SnapIT's main window makes. It is not a camera: the cameras are picture files named in the
 * environment variable SNAPIT_CAMERAS, separated by ':' (driver i is file i). A capture window
 * shows its camera's picture as the background of its parent control, and WM_CAP_EDIT_COPY puts
 * the picture on the clipboard as a Bitmap. It runs inside the mono process and reaches WinForms
 * through Mono's embedding API, exported by mono itself (so libmono is not linked).
 * Built as libavicap32.so and libuser32.so (one file, two names): see the Makefile. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <mono/metadata/appdomain.h>
#include <mono/metadata/debug-helpers.h>

#define WM_CAP_START 0x400
#define WM_CAP_DRIVER_CONNECT (WM_CAP_START + 10)
#define WM_CAP_DRIVER_DISCONNECT (WM_CAP_START + 11)
#define WM_CAP_EDIT_COPY (WM_CAP_START + 30)
#define WM_CAP_SET_PREVIEW (WM_CAP_START + 50)
#define WM_CAP_SET_PREVIEWRATE (WM_CAP_START + 52)
#define WM_CAP_SET_SCALE (WM_CAP_START + 53)
#define MAX_WINDOWS 256
#define FIRST_HANDLE 0x100

struct capture_window {
    int used, parent, driver, scale, preview;
};
static struct capture_window windows[MAX_WINDOWS];

/* The picture file of camera `driver`, or 0 when there is no such camera. */
static int camera_path(int driver, char *path, size_t size)
{
    const char *list = getenv("SNAPIT_CAMERAS");
    const char *end;
    if (!list || !*list || driver < 0)
        return 0;
    for (; driver > 0; driver--) {
        list = strchr(list, ':');
        if (!list)
            return 0;
        list++;
    }
    end = strchr(list, ':');
    if (!end)
        end = list + strlen(list);
    if (end == list || (size_t)(end - list) >= size)
        return 0;
    memcpy(path, list, end - list);
    path[end - list] = 0;
    return 1;
}

static struct capture_window *find_window(int hwnd)
{
    int i = hwnd - FIRST_HANDLE;
    return i >= 0 && i < MAX_WINDOWS && windows[i].used ? &windows[i] : NULL;
}

/* Calls the method `desc` ("Class:Method(types)") of namespace.Class in the loaded assembly. */
static MonoObject *call(const char *assembly, const char *ns, const char *cls, const char *desc,
                        void *obj, void **args)
{
    MonoClass *klass = mono_class_from_name(mono_image_loaded(assembly), ns, cls);
    MonoMethodDesc *method_desc = mono_method_desc_new(desc, 0);
    MonoMethod *method = mono_method_desc_search_in_class(method_desc, klass);
    mono_method_desc_free(method_desc);
    return mono_runtime_invoke(method, obj, args, NULL);
}

static MonoObject *camera_image(int driver)
{
    char path[4096];
    void *args[1];
    if (!camera_path(driver, path, sizeof path))
        return NULL;
    args[0] = mono_string_new(mono_domain_get(), path);
    return call("System.Drawing", "System.Drawing", "Image", "Image:FromFile(string)", NULL, args);
}

static void set_property(MonoObject *obj, const char *name, void *value)
{
    void *args[1] = { value };
    MonoProperty *property = mono_class_get_property_from_name(mono_object_get_class(obj), name);
    mono_property_set_value(property, obj, args, NULL);
}

/* Shows the window's picture in its parent control, or takes it off when image is NULL. */
static void show_preview(struct capture_window *window, MonoObject *image)
{
    intptr_t parent = window->parent;
    int layout = window->scale ? 3 : 0; /* ImageLayout.Stretch : ImageLayout.None */
    void *args[1] = { &parent };
    MonoObject *control = call("System.Windows.Forms", "System.Windows.Forms", "Control",
                               "Control:FromHandle(intptr)", NULL, args);
    if (!control)
        return;
    set_property(control, "BackgroundImageLayout", &layout);
    set_property(control, "BackgroundImage", image);
}

static void copy_to_clipboard(MonoObject *image)
{
    MonoImage *forms = mono_image_loaded("System.Windows.Forms");
    MonoObject *data = mono_object_new(mono_domain_get(),
                                       mono_class_from_name(forms, "System.Windows.Forms", "DataObject"));
    void *args[1] = { image };
    call("System.Windows.Forms", "System.Windows.Forms", "DataObject", "DataObject:.ctor(object)", data, args);
    args[0] = data;
    call("System.Windows.Forms", "System.Windows.Forms", "Clipboard", "Clipboard:SetDataObject(object)", NULL, args);
}

int capGetDriverDescriptionA(short driver, char *name, int name_size, char *version, int version_size)
{
    char path[4096];
    if (!camera_path(driver, path, sizeof path))
        return 0;
    snprintf(name, name_size, "Stand-in camera %d", driver);
    snprintf(version, version_size, "1.0");
    return 1;
}

int capCreateCaptureWindowA(const char *title, int style, int x, int y, int width, short height,
                            int parent, int id)
{
    int i;
    for (i = 0; i < MAX_WINDOWS; i++) {
        if (!windows[i].used) {
            windows[i] = (struct capture_window){ 1, parent, -1, 0, 0 };
            return FIRST_HANDLE + i;
        }
    }
    return 0;
}

int SendMessageA(int hwnd, int msg, int wparam, void *lparam)
{
    struct capture_window *window = find_window(hwnd);
    MonoObject *image;
    char path[4096];
    if (!window)
        return 0;
    switch (msg) {
    case WM_CAP_DRIVER_CONNECT:
        if (!camera_path(wparam, path, sizeof path))
            return 0;
        window->driver = wparam;
        return 1;
    case WM_CAP_DRIVER_DISCONNECT:
        window->driver = -1;
        return 1;
    case WM_CAP_SET_SCALE:
        window->scale = wparam != 0;
        return 1;
    case WM_CAP_SET_PREVIEWRATE:
        return 1;
    case WM_CAP_SET_PREVIEW:
        window->preview = wparam != 0 && window->driver >= 0;
        show_preview(window, window->preview ? camera_image(window->driver) : NULL);
        return 1;
    case WM_CAP_EDIT_COPY:
        image = window->driver >= 0 ? camera_image(window->driver) : NULL;
        if (!image)
            return 0;
        copy_to_clipboard(image);
        return 1;
    }
    return 0;
}

int SetWindowPos(int hwnd, int after, int x, int y, int width, int height, int flags)
{
    /* The preview fills its parent already, stretched to it when scaling is on. */
    return find_window(hwnd) != NULL;
}

int DestroyWindow(int hwnd)
{
    struct capture_window *window = find_window(hwnd);
    if (!window)
        return 0;
    if (window->preview)
        show_preview(window, NULL);
    window->used = 0;
    return 1;
}
