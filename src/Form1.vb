' Loads a user-chosen PDF into SQL Server. PDF_Read picks the file, then PDF_TEXT asks the native
' library twice for the "XML" entry: once for a length, then to fill a pinned buffer. It decodes
' and trims the text and saves it through a stored procedure's recordset. Any runtime error jumps
' to btnPdf_Click's handler.
Imports System.Runtime.InteropServices
Public Class Form1

    Public Server As ADODB.Connection
    ''' <summary>
    ''' Year key passed to the stored procedure and written to the DT field.
    ''' </summary>
    Dim YU_DT As String = "2015"

    ''' <summary>
    ''' Set to "Y" only after a file was chosen and PDF_TEXT returned without raising; btnPdf_Click
    ''' reads it.
    ''' </summary>
    Public FILE_YN As String
    Private XmlText As String
    Private filePath As String
    Private password As String



    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        YU_DT = "2015"
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        System.Diagnostics.Process.Start(TextBox2.Text)
    End Sub

    Private Sub btnPdf_Click(sender As Object, e As EventArgs) Handles btnPdf.Click
        Dim sPath As String

        ' Errors raised inside PDF_Read, PDF_TEXT or DBOPEN also unwind to this label.
        On Error GoTo Err

        ListBox1.Items.Clear()
        ProgressBar1.Value = 2
        If MsgBox("국세청 PDF 자료로 연말정산 자료를 생성합니다 " & vbNewLine _
               & vbNewLine & "    ☞ 여기서는 김길동 자료료만 테스트 하겠습니다" & vbNewLine _
               & "    ☞ 필요하시면 별도의 경로 설정하셔도 됩니다." & vbNewLine _
               & vbNewLine & "※ 변환후 SQL서버에 저장됩니다.", MsgBoxStyle.YesNo, "저장확인") = vbNo Then Exit Sub

        PDF_Read() 'pdf 파일 선택
        ' Empty here means the dialog was cancelled, since extraction failures raise instead.
        If FILE_YN = "" Then
            MsgBox("파일 선택이 안된것 같습니다" & vbNewLine & vbNewLine _
                 & "   파일을 다시 한번 선택하여 주세요")
            Exit Sub
        End If
        ProgressBar1.Value = 100

        MsgBox("자료 가져오기를 완료하였습니다" & vbNewLine & vbNewLine & "      ☞ 확인해 보시기 바랍니다.")
        Exit Sub
Err:
        MsgBox(Err.Description & vbNewLine & vbNewLine _
             & "  에러코드[OS_0001_S]" & vbNewLine & vbNewLine _
             & "     ☞ 변환에 필요한 자료를 실행합니다. " & vbNewLine _
             & "         ※ 다시 변환하세요 ")

        sPath = Application.StartupPath
        ' Runs the setup program from the startup folder without a window.
        Shell(sPath & "\국세청파일\YesoneAPISetup.exe", vbHide)
        Exit Sub

    End Sub

    Sub PDF_Read()
        Dim openFileDialog1 As New OpenFileDialog()
        FILE_YN = ""
        openFileDialog1.Filter = "PDF Files(*.PDF)|*.PDF"
        openFileDialog1.Multiselect = False
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            filePath = openFileDialog1.FileName
            password = String.Empty
        Else
            FILE_YN = ""
            Exit Sub
        End If

        PDF_TEXT()

        FILE_YN = "Y"
    End Sub


    Sub PDF_TEXT()
        Dim strSQL As String

        Dim rs As New ADODB.Recordset
        Dim NF As String

        NF = "XML"
        FILE_YN = ""

        If String.IsNullOrEmpty(filePath) Then

        Else
            ' If either call returns 0 or less, nothing is saved: the error lands at btnPdf's Err.
            Dim nLen As Integer = EXPFile.NTS_GetFileSize(filePath, password, NF, 0)
            If nLen > 0 Then

                Dim arrBuff() As Byte
                ' Bounds 0 To nLen give nLen + 1 bytes.
                ReDim arrBuff(0 To nLen)
                ' Pinned so the collector cannot move the array while native code writes through
                ' the pointer; Finally releases it even if the call throws.
                Dim hBuff As GCHandle = GCHandle.Alloc(arrBuff, GCHandleType.Pinned)
                Try
                    Dim pbuff As IntPtr = hBuff.AddrOfPinnedObject()
                    nLen = EXPFile.NTS_GetFileBuf(filePath, password, NF, pbuff, 0)
                Finally
                    hBuff.Free()
                End Try
                If nLen > 0 Then
                    Dim sb As New System.Text.StringBuilder

                    sb.Append(System.Text.Encoding.UTF8.GetString(arrBuff))
                    ' VB strings have no escapes, so this swaps the literal text backslash-n, not
                    ' line breaks.
                    sb.Replace("\n", "\r\n")

                    XmlText = sb.ToString()
                    ' Mid is 1-based: for 100 characters it keeps characters 40 to 99, dropping
                    ' the first 39 and the last one.
                    XmlText = Mid(XmlText, 40, Len(XmlText) - 40)

                End If
            End If
            If nLen <= 0 Then Throw New Exception("PDF 파일에서 XML 자료를 가져오지 못했습니다")

            DBOPEN()

            ' Doubling quotes keeps ME_ID inside its SQL literal.
            strSQL = "EXEC X_YU_2015_XML '" & YU_DT & "','" & Replace(tME_ID.Text, "'", "''") & "','TTTT'"

            ' 2 is adOpenDynamic and 3 is adLockOptimistic.
            rs.Open(strSQL, Server, 2, 3)

            ' An empty result gets a new row; otherwise the first returned row is overwritten.
            If rs.BOF Then rs.AddNew()

            rs.Fields("DT").Value = YU_DT
            rs.Fields("ME_ID").Value = tME_ID.Text
            rs.Fields("YU_NO").Value = "TTTT"
            rs.Fields("DU_XML").Value = XmlText

            rs.Update()
            rs.Close()

            FILE_YN = "Y"

        End If
    End Sub

    Sub DBOPEN()
        Dim SourceID As String = My.Settings.SourceID
        Dim passwd As String = My.Settings.Password

        ' 0 is adStateClosed; the connection of an earlier click is closed before a new one opens.
        If Server IsNot Nothing AndAlso Server.State <> 0 Then Server.Close()
        Server = New ADODB.Connection
        ' 3 is adUseClient.
        Server.CursorLocation = 3
        Server.ConnectionString = "Provider=SQLOLEDB.1;server=" & SourceID & ";uid=" & My.Settings.UserID & ";pwd=" & passwd & ";database=QUARILOR;Connect Timeout=300"
        Server.Open()

    End Sub

End Class
