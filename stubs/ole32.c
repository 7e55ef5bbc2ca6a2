/* Stand-in for Windows' COM activation (ole32.dll's CoCreateInstance) and the shell's
 * FileOpenDialog, which this machine lacks: Mono loads it as libole32.so when the program creates
 * a COM class. It knows only CLSID_FileOpenDialog, whose object answers IUnknown and
 * IFileOpenDialog, and shows no dialog: Show succeeds when COMDLG32_FILE holds the user's choice,
 * and is cancelled when it is unset. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef int32_t HRESULT;
typedef struct { uint32_t Data1; uint16_t Data2, Data3; uint8_t Data4[8]; } GUID;

#define S_OK 0
#define E_NOINTERFACE ((HRESULT)0x80004002)
#define E_POINTER ((HRESULT)0x80004003)
#define REGDB_E_CLASSNOTREG ((HRESULT)0x80040154)
#define HRESULT_FROM_WIN32_ERROR_CANCELLED ((HRESULT)0x800704C7)

static const GUID CLSID_FileOpenDialog =
    { 0xDC1C5A9C, 0xE88A, 0x4DDE, { 0xA5, 0xA1, 0x60, 0xF8, 0x2A, 0x20, 0xAE, 0xF7 } };
static const GUID IID_IUnknown =
    { 0x00000000, 0x0000, 0x0000, { 0xC0, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x46 } };
static const GUID IID_IFileOpenDialog =
    { 0xD57C7288, 0xD4AD, 0x4768, { 0xBE, 0x02, 0x9D, 0x96, 0x95, 0x32, 0xD9, 0x60 } };

typedef struct Dialog Dialog;

typedef struct {
    HRESULT (*QueryInterface)(Dialog *self, const GUID *iid, void **object);
    uint32_t (*AddRef)(Dialog *self);
    uint32_t (*Release)(Dialog *self);
    HRESULT (*Show)(Dialog *self, void *owner);
} DialogVtbl;

struct Dialog { const DialogVtbl *vtbl; uint32_t references; };

static uint32_t add_ref(Dialog *self) { return ++self->references; }

static uint32_t release(Dialog *self)
{
    uint32_t left = --self->references;
    if (left == 0) free(self);
    return left;
}

static HRESULT query_interface(Dialog *self, const GUID *iid, void **object)
{
    if (!object) return E_POINTER;
    *object = NULL;
    if (memcmp(iid, &IID_IUnknown, sizeof(GUID)) && memcmp(iid, &IID_IFileOpenDialog, sizeof(GUID)))
        return E_NOINTERFACE;
    add_ref(self);
    *object = self;
    return S_OK;
}

static HRESULT show(Dialog *self, void *owner)
{
    (void)self; (void)owner;
    return getenv("COMDLG32_FILE") ? S_OK : HRESULT_FROM_WIN32_ERROR_CANCELLED;
}

static const DialogVtbl dialog_vtbl = { query_interface, add_ref, release, show };

HRESULT CoCreateInstance(const GUID *clsid, void *outer, uint32_t context, const GUID *iid, void **object)
{
    (void)outer; (void)context;
    if (!object) return E_POINTER;
    *object = NULL;
    if (memcmp(clsid, &CLSID_FileOpenDialog, sizeof(GUID))) return REGDB_E_CLASSNOTREG;
    Dialog *dialog = malloc(sizeof *dialog);
    dialog->vtbl = &dialog_vtbl;
    dialog->references = 1;
    HRESULT result = query_interface(dialog, iid, object);
    release(dialog);
    return result;
}
