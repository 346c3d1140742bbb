/* Stand-in for the tax office's ExportCustomFile.dll: takes a file attached to a PDF out of it,
   handing the PDF work on to poppler-glib. */
#include <poppler.h>
#include <string.h>

/* Opens szIn (relative paths made absolute) with szPassword, empty for none. */
PopplerDocument *open_pdf(const char *szIn, const char *szPassword)
{
    gchar *path = g_canonicalize_filename(szIn, NULL);
    gchar *uri = g_filename_to_uri(path, NULL, NULL);
    PopplerDocument *doc = uri ? poppler_document_new_from_file(uri, szPassword, NULL) : NULL;
    g_free(uri);
    g_free(path);
    return doc;
}

static gboolean append(const gchar *buf, gsize count, gpointer data, GError **error)
{
    g_byte_array_append(data, (const guint8 *)buf, count);
    return TRUE;
}

/* The bytes of the attachment whose name ends in "." and szName, case ignored; NULL if none. */
static GByteArray *attachment(const char *szIn, const char *szPassword, const char *szName)
{
    PopplerDocument *doc = open_pdf(szIn, szPassword);
    GByteArray *bytes = NULL;
    if (!doc)
        return NULL;
    gchar *dot_name = g_strconcat(".", szName, NULL);
    gchar *suffix = g_ascii_strdown(dot_name, -1);
    g_free(dot_name);
    GList *list = poppler_document_get_attachments(doc);
    for (GList *l = list; l && !bytes; l = l->next) {
        PopplerAttachment *a = l->data;
        gchar *name = g_ascii_strdown(a->name ? a->name : "", -1);
        if (g_str_has_suffix(name, suffix)) {
            bytes = g_byte_array_new();
            poppler_attachment_save_to_callback(a, append, bytes, NULL);
        }
        g_free(name);
    }
    g_list_free_full(list, g_object_unref);
    g_free(suffix);
    g_object_unref(doc);
    return bytes;
}

/* bAnsi 0 gives the bytes as they are stored. */
int NTS_GetFileSize(const char *szIn, const char *szPassword, const char *szName, int bAnsi)
{
    GByteArray *bytes = attachment(szIn, szPassword, szName);
    if (!bytes)
        return -1;
    int size = bytes->len;
    g_byte_array_free(bytes, TRUE);
    return size;
}

int NTS_GetFileBuf(const char *szIn, const char *szPassword, const char *szName, char *pcBuffer, int bAnsi)
{
    GByteArray *bytes = attachment(szIn, szPassword, szName);
    if (!bytes)
        return -1;
    int size = bytes->len;
    memcpy(pcBuffer, bytes->data, size);
    g_byte_array_free(bytes, TRUE);
    return size;
}
