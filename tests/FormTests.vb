''' <summary>
''' Drives Form1 end to end against the database. One test starts the built program under mono and
''' polls for its window title. Each other test builds a form with a fresh ME_ID, sets the chosen
''' PDF as the file dialog would, calls PDF_TEXT and reads DU_XML back through the form's own stored
''' procedure.
''' </summary>
Public Class FormTests
    ' The declaration line that the tax office's XML begins with.
    Const Declaration = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf

    <Fact>
    Sub StartShowsForm1()
        Using program = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PDFSAVE.exe"))
            Try
                Dim shown = False
                ' Polls up to 60 times, 500 ms apart (about 30 seconds), and stops early once the
                ' title matches or the program has exited.
                For i = 1 To 60
                    shown = Sh("xdotool search --name '^PDF' getwindowname %@ | grep -qx 'PDF파일 찾아서 서버에 저장하기'") = 0
                    If shown OrElse program.HasExited Then Exit For
                    Threading.Thread.Sleep(500)
                Next
                Assert.True(shown)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Sub SaveInsertsThenOverwritesTheRow()
        Dim id As String = Nothing
        Dim form = NewForm(id)
        Choose(form, MakePdf("kim.xml", Declaration & "<first/>"))
        form.PDF_TEXT()
        Assert.Equal("<first/>", SavedXml(form, id))
        ' Same ID again: the read-back must now give the second XML, so the second save has to
        ' replace the first row's XML.
        Choose(form, MakePdf("kim.xml", Declaration & "<second/>"))
        form.PDF_TEXT()
        Assert.Equal("<second/>", SavedXml(form, id))
    End Sub

    <Fact>
    Sub PdfJobSavesTheXmlAfterItsDeclaration()
        Dim id As String = Nothing
        Dim form = NewForm(id)
        ' Hangul text, quotes and a backslash check that the text survives the save unchanged; the
        ' expected value is everything after the declaration line.
        Dim xml = "<root><이름>김길동</이름><a b='1'>C:\x</a></root>" & vbLf
        Choose(form, MakePdf("kim.xml", Declaration & xml))
        form.PDF_TEXT()
        Assert.Equal(xml, SavedXml(form, id))
    End Sub

    <Fact>
    Sub PdfWithoutXmlSavesNothing()
        Dim id As String = Nothing
        Dim form = NewForm(id)
        ' A leftover XmlText from an earlier run must not be saved when the PDF carries no XML.
        SetField(form, "XmlText", "<earlier/>")
        Choose(form, MakePdf("kim.txt", "<root/>"))
        Assert.ThrowsAny(Of Exception)(Sub() form.PDF_TEXT())
        form.DBOPEN()
        Assert.Null(SavedXml(form, id))
    End Sub
End Class
