/* Stand-in for DSTSPDFSig_C.dll: checks a PDF's signatures, handing the work on to poppler-glib. */
#include <poppler.h>
#include <stdint.h>

PopplerDocument *open_pdf(const char *szIn, const char *szPassword);

/* 1 when pram1 holds at least one signature and every one verifies, else 0; pram2 to pram5 unused. */
int DSTSPdfSigVerifyF(const char *pram1, const uint16_t *pram2, const uint16_t *pram3, const uint16_t *pram4, const uint16_t *pram5)
{
    PopplerDocument *doc = open_pdf(pram1, NULL);
    if (!doc)
        return 0;
    GList *fields = poppler_document_get_signature_fields(doc);
    int valid = fields != NULL;
    for (GList *l = fields; l; l = l->next) {
        PopplerSignatureInfo *info = poppler_form_field_signature_validate_sync(l->data, 0, NULL, NULL);
        if (!info || poppler_signature_info_get_signature_status(info) != POPPLER_SIGNATURE_VALID)
            valid = 0;
        if (info)
            poppler_signature_info_free(info);
    }
    g_list_free_full(fields, g_object_unref);
    g_object_unref(doc);
    return valid;
}
