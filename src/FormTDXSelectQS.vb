''' <summary>
''' Lets the user pick a broker from a list file and saves the choice as the QSID= line of a
''' connection file. Both files are read once, by field initializers, when the form is constructed.
''' Load fills the list view and preselects the saved broker. OK rewrites the connection file only
''' when a different row is chosen. All file access goes through GetOrSetTextFile, which joins the
''' paths and creates a missing folder or file.
''' </summary>
Public Class FormTDXSelectQS
    ''' <summary>
    ''' A missing file is created empty here and "" is returned, so the list stays empty rather than
    ''' failing.
    ''' </summary>
    Dim QSLBText As String = GetOrSetTextFile(AppStartupDir, "Get", DirTradeTDX, FileTradeTDXQSLB)
    Dim CurrentConnectText As String = GetOrSetTextFile(AppStartupDir, "Get", DirTradeTDX, FileTradeTDXConn)
    Dim CurrentQSName As String = ""
    Dim CurrentQSIndex As Integer = -1

    Private Sub FormTDXSelectQS_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The string converts to a character array, so CR, LF and space are trimmed individually
        ' from both ends.
        QSLBText = QSLBText.Trim(vbCrLf & vbCr & " ")
        Dim bufferArr() = Split(QSLBText, vbCrLf)
        Dim OneRow As String
        For Each OneRow In bufferArr
            ' Rows containing "x" are skipped, and a row needs a space so that index 1 of the
            ' split exists.
            If Not OneRow.Contains("x") AndAlso OneRow.Contains(" ") Then
                ' The key is the second space-separated token and the text is the whole row; for
                ' example "12 ABC" gets the key "ABC".
                Lsv_QS.Items.Add(OneRow.Split(" ")(1), OneRow, 0)
            End If

        Next
        If CurrentConnectText.Contains("QSID=") Then
            ' Takes the text between the first "QSID=" and the next CRLF; for example "QSID=ABC"
            ' followed by CRLF gives "ABC".
            CurrentQSName = Split(Split(CurrentConnectText, "QSID=")(1), vbCrLf)(0)
            ' The result is -1 when no row has that key, so nothing is selected but the label
            ' still shows the saved name.
            CurrentQSIndex = Lsv_QS.Items.IndexOfKey(CurrentQSName)
            If CurrentQSIndex >= 0 Then
                Lsv_QS.Items.Item(CurrentQSIndex).Selected = True
                Lsv_QS.Items.Item(CurrentQSIndex).EnsureVisible()
            End If
            Lbl_CurrentQS.Text = "当前券商：" & CurrentQSName
        End If
    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click
        If Lsv_QS.SelectedItems.Count > 0 Then
            Dim CurrentItemIndex As Integer = Lsv_QS.SelectedIndices.Item(0)
            ' Re-choosing the already saved row skips the write.
            If CurrentItemIndex <> CurrentQSIndex Then
                ' This yields the same token that Load used as the item key.
                Dim SelectQSName As String = Lsv_QS.SelectedItems.Item(0).Text.Split(" ")(1)
                ' Without an existing QSID= entry, one is added as the last line.
                Dim NewText As String = CurrentConnectText.Replace("QSID=" & CurrentQSName, "QSID=" & SelectQSName)
                If Not CurrentConnectText.Contains("QSID=") Then NewText = If(CurrentConnectText = "" OrElse CurrentConnectText.EndsWith(vbLf), CurrentConnectText, CurrentConnectText & vbCrLf) & "QSID=" & SelectQSName & vbCrLf
                ' The text read back is discarded; failures surface only as a message box.
                GetOrSetTextFile(AppStartupDir, "Set", DirTradeTDX, FileTradeTDXConn, NewText)
            End If
        End If
        ' Returns OK even when no row was selected or nothing was written.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(sender As Object, e As EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
  
    ''' <summary>
    ''' Paths join as AppStartupDir\Dir\File, so the defaults give ".\\.\\QSLB.txt". Any exception
    ''' is shown in a message box and returns ValueSet_Or_DefValueGet.
    ''' </summary>
    Public Function GetOrSetTextFile(ByVal AppStartupDir As String, GetOrSet As String, ByVal Dir As String, ByVal File As String, Optional ValueSet_Or_DefValueGet As String = "", Optional isAppend As Boolean = False, Optional CreatDir As Boolean = True, Optional CreatFile As Boolean = True) As String
        Try
            With My.Computer.FileSystem
                ' The parameters are overwritten with full paths, so later steps use the joined
                ' names.
                Dir = AppStartupDir & "\" & Dir
                File = Dir & "\" & File
                If Not .DirectoryExists(Dir) Then
                    If CreatDir Then
                        .CreateDirectory(Dir)
                    Else
                        Return ValueSet_Or_DefValueGet
                    End If
                End If
                If Not .FileExists(File) Then
                    If CreatFile Then
                        ' For "Get", this writes the default value as the file's first content.
                        .WriteAllText(File, ValueSet_Or_DefValueGet, isAppend, System.Text.Encoding.Default)
                        Return ValueSet_Or_DefValueGet
                    Else
                        Return ValueSet_Or_DefValueGet
                    End If
                Else
                    ' For "Set", the file is written first and then read back, so the caller gets
                    ' the stored text.
                    If GetOrSet.ToUpper = "SET" Then .WriteAllText(File, ValueSet_Or_DefValueGet, isAppend, System.Text.Encoding.Default)
                    Return .ReadAllText(File, System.Text.Encoding.Default)
                End If
            End With
        Catch ex As Exception
            Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name & " 抛出异常：" & ex.Message
            MsgBox(msg)
            Return ValueSet_Or_DefValueGet
        End Try
    End Function

End Class
