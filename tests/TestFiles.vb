<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestFiles
    ' Runs a bash command line (no double quotes in it) and gives its exit code.
    Function Sh(command As String) As Integer
        Using p = Process.Start(New ProcessStartInfo("bash", "-c """ & command & """") With {.UseShellExecute = False})
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    ' A one-page PDF in a new folder; with a name, that file is attached to it with the content given.
    Function MakePdf(Optional name As String = Nothing, Optional content As String = Nothing) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "base.pdf"), "%PDF-1.4" & vbLf _
            & "1 0 obj << /Type /Catalog /Pages 2 0 R >> endobj" & vbLf _
            & "2 0 obj << /Type /Pages /Kids [3 0 R] /Count 1 >> endobj" & vbLf _
            & "3 0 obj << /Type /Page /Parent 2 0 R /MediaBox [0 0 200 200] >> endobj" & vbLf _
            & "trailer << /Root 1 0 R >>" & vbLf & "%%EOF" & vbLf)
        If name Is Nothing Then Return Path.Combine(folder, "base.pdf")
        File.WriteAllText(Path.Combine(folder, name), content)
        Assert.Equal(0, Sh($"cd {folder} && pdfattach base.pdf {name} out.pdf 2>/dev/null"))
        Return Path.Combine(folder, "out.pdf")
    End Function

    ' Sets a private field of the form, as an earlier run would have left it.
    Sub SetField(form As Form1, name As String, value As Object)
        GetType(Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, value)
    End Sub

    ' Sets what PDF_Read sets when the file dialog hands it a file.
    Sub Choose(form As Form1, file As String)
        SetField(form, "filePath", file)
        SetField(form, "password", String.Empty)
    End Sub

    ' DU_XML of the row for the ME_ID, read back with the procedure that the form uses; Nothing without a row.
    Function SavedXml(form As Form1, id As String) As Object
        Dim rs As New ADODB.Recordset
        rs.Open("EXEC X_YU_2015_XML '2015','" & Replace(id, "'", "''") & "','TTTT'", form.Server, 2, 3)
        If rs.BOF Then Return Nothing
        Return rs.Fields("DU_XML").Value
    End Function

    ' Mono reads settings from the entry assembly's config, and a test domain has none; this puts
    ' the program's settings from the test's copy of App.config where the form reads them.
    Sub LoadSettings()
        Dim settings As SettingsBase = GetType(Form1).Assembly.GetType("PDF_SAVE.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim section As ClientSettingsSection = ConfigurationManager.GetSection("applicationSettings/PDF_SAVE.My.MySettings")
        For Each setting As SettingElement In section.Settings
            settings(setting.Name) = setting.Value.ValueXml.InnerText
        Next
    End Sub

    ' A form whose ME_ID box holds a new ID, with a quote and a backslash in it.
    Function NewForm(ByRef id As String) As Form1
        LoadSettings()
        Dim form As New Form1
        id = "a'\" & Guid.NewGuid().ToString("N").Substring(0, 12)
        form.Controls.Find("tME_ID", True)(0).Text = id
        Return form
    End Function
End Module
