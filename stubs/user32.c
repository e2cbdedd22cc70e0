/* Stand-in for the one user32.dll call the program makes, SendMessageA, built as libuser32.so.
 * Windows is not to be had here; under Mono, Windows Forms is Mono's own, so for EM_GETLINECOUNT
 * this asks Mono's TextBox itself, through Mono's embedding API, how many lines its text wraps
 * to at its current width. The Mono functions come from the running mono process. */
#include <stdint.h>
#include <stdio.h>

#define EM_GETLINECOUNT 0xBA

typedef void MonoObject, MonoClass, MonoImage, MonoMethod, MonoProperty, MonoClassField;
extern MonoImage *mono_image_loaded(const char *name);
extern MonoClass *mono_class_from_name(MonoImage *image, const char *name_space, const char *name);
extern MonoMethod *mono_class_get_method_from_name(MonoClass *klass, const char *name, int param_count);
extern MonoObject *mono_runtime_invoke(MonoMethod *method, void *obj, void **params, MonoObject **exc);
extern MonoClassField *mono_class_get_field_from_name(MonoClass *klass, const char *name);
extern void mono_field_get_value(MonoObject *obj, MonoClassField *field, void *value);
extern MonoClass *mono_object_get_class(MonoObject *obj);
extern MonoProperty *mono_class_get_property_from_name(MonoClass *klass, const char *name);
extern MonoObject *mono_property_get_value(MonoProperty *prop, void *obj, void **params, MonoObject **exc);
extern void *mono_object_unbox(MonoObject *obj);
extern MonoObject *mono_object_isinst(MonoObject *obj, MonoClass *klass);

/* The wrapped line count of the text box whose window is hWnd, or 0 when it is none. */
static int line_count(intptr_t hWnd)
{
    MonoImage *forms = mono_image_loaded("System.Windows.Forms");
    MonoClass *control, *textbox;
    MonoObject *box, *document = NULL, *exc = NULL, *lines;
    void *args[1] = { &hWnd };

    if (!forms)
        return 0;
    control = mono_class_from_name(forms, "System.Windows.Forms", "Control");
    textbox = mono_class_from_name(forms, "System.Windows.Forms", "TextBoxBase");
    box = mono_runtime_invoke(mono_class_get_method_from_name(control, "FromHandle", 1), NULL, args, &exc);
    if (!box || exc || !mono_object_isinst(box, textbox))
        return 0;
    /* Re-wraps the text at the width just set; the document's count is stale until then. */
    mono_runtime_invoke(mono_class_get_method_from_name(textbox, "CalculateDocument", 0), box, NULL, &exc);
    mono_field_get_value(box, mono_class_get_field_from_name(textbox, "document"), &document);
    if (exc || !document)
        return 0;
    lines = mono_property_get_value(mono_class_get_property_from_name(mono_object_get_class(document), "Lines"), document, NULL, &exc);
    return (lines && !exc) ? *(int *)mono_object_unbox(lines) : 0;
}

int SendMessageA(intptr_t hWnd, int msg, int wParam, intptr_t lParam)
{
    if (msg == EM_GETLINECOUNT)
        return line_count(hWnd);
    fprintf(stderr, "user32 stand-in: message 0x%X is not handled\n", msg);
    return 0;
}
