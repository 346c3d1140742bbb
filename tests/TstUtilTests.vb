''' <summary>
''' Signs the test PDF with a throwaway self-signed certificate in a new NSS database, using
''' certutil and pdfsig. Only the signed, unchanged file may pass the check, which must return 1 for
''' it.
''' </summary>
Public Class TstUtilTests
    <Fact>
    Sub SignatureCheckPassesOnlyASignedUnchangedPdf()
        Dim unsigned = MakePdf()
        Dim folder = Path.GetDirectoryName(unsigned)
        Assert.Equal(0, Sh($"cd {folder} && certutil -N -d sql:. --empty-password && head -c 64 /dev/urandom > noise" _
            & " && certutil -S -n me -s CN=Test -x -t CT,C,C -d sql:. -z noise >/dev/null" _
            & " && pdfsig -nssdir sql:. -nick me -add-signature base.pdf signed.pdf 2>/dev/null"))
        Dim signed = Path.Combine(folder, "signed.pdf")
        Dim changed = Path.Combine(folder, "changed.pdf")
        ' Changing one MediaBox number in the signed bytes must make the check fail with 0.
        Assert.Equal(0, Sh($"cd {folder} && sed 's#0 0 200 200#0 0 200 201#' signed.pdf > changed.pdf"))
        Assert.Equal(1, TstUtil.DSTSPdfSigVerifyF(signed, "", "", "", ""))
        Assert.Equal(0, TstUtil.DSTSPdfSigVerifyF(changed, "", "", "", ""))
        Assert.Equal(0, TstUtil.DSTSPdfSigVerifyF(unsigned, "", "", "", ""))
    End Sub
End Class
