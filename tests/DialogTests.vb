''' <summary>
''' Drives the loader's main window and its broker dialog through their controls, each test against
''' a fresh temporary client folder whose path goes into the shared AppStartupDir. NewClientDir must
''' run before any form is built, since the dialog reads QSLB.txt and Connect.cfg when constructed.
''' A modal window blocks PerformClick until it closes, so OnModal arms a timer first that acts on
''' it from inside the modal loop; other dialogs are shown modelessly by ShowSelectQS and driven
''' directly. Results are checked by reading Connect.cfg back, or, for the trade button, the Tc.log
''' that Tc.exe writes.
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' Four lines, but the tests expect only the first two to be listed; the third and the fourth,
    ''' which has no space, are left out.
    ''' </summary>
    Const QSLB As String = "招商证券 zszq" & vbCrLf & "国泰君安 gtja" & vbCrLf & "xx证券 xxzq" & vbCrLf & "无空格" & vbCrLf
    ''' <summary>
    ''' The current QSID is the second listed entry, so the dialog opens with item 1 selected.
    ''' </summary>
    Const Conn As String = "[HQ]" & vbCrLf & "QSID=gtja" & vbCrLf & "Port=7709" & vbCrLf

    ' A temporary client folder with QSLB.txt and Connect.cfg; AppStartupDir points at it.
    Private Function NewClientDir(ConnectText As String) As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Dir)
        File.WriteAllText(Path.Combine(Dir, "QSLB.txt"), QSLB)
        File.WriteAllText(Path.Combine(Dir, "Connect.cfg"), ConnectText)
        ' Shared static state: each test overwrites it, so every test calls this before creating a
        ' form.
        TDXLdr.Comn.AppStartupDir = Dir
        Return Dir
    End Function

    ' Runs Action on the next modal window that opens, from the modal loop's own timer.
    Private Sub OnModal(Action As Action(Of Form))
        ' A WinForms timer ticks through the message loop that ShowDialog keeps pumping, so
        ' polling every 100 ms lets the action run once the modal window is open; it must be armed
        ' before the click that opens that window.
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms
                                   ' The main window is open but not modal, so only a dialog or
                                   ' message box matches; stopping first keeps the action to one
                                   ' window.
                                   If F.Modal Then T.Stop() : Action(F) : Return
                               Next
                           End Sub
        T.Start()
    End Sub

    Private Function Find(F As Form, Name As String) As Control
        ' Searches nested controls too; throws if no control has the name.
        Return F.Controls.Find(Name, True)(0)
    End Function

    Private Function ShowSelectQS() As TDXLdr.FormTDXSelectQS
        Dim F As New TDXLdr.FormTDXSelectQS
        ' Modeless, so the test keeps control, clicks buttons directly and reads DialogResult
        ' afterwards.
        F.Show()
        Return F
    End Function

    <Fact>
    Public Sub MainButtonOpensNewDialogEachTime()
        NewClientDir(Conn)
        Using Main As New TDXLdr.TDXLdr
            Main.Show()
            Dim Label As String = ""
            OnModal(Sub(F)
                        Dim List = CType(Find(F, "Lsv_QS"), ListView)
                        List.Items(0).Selected = True
                        CType(Find(F, "Btn_OK"), Button).PerformClick()
                    End Sub)
            ' Blocks until the first OnModal action selects item 0 and presses OK.
            CType(Find(Main, "Btn_SelectQS"), Button).PerformClick()
            OnModal(Sub(F)
                        Label = Find(F, "Lbl_CurrentQS").Text
                        CType(Find(F, "Btn_Cancel"), Button).PerformClick()
                    End Sub)
            CType(Find(Main, "Btn_SelectQS"), Button).PerformClick()
            ' The second dialog shows the QSID the first one wrote, so it read Connect.cfg afresh.
            Assert.Equal("当前券商：zszq", Label)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingBrokerRewritesOnlyQSID()
        Dim Dir As String = NewClientDir(Conn)
        Dim F = ShowSelectQS()
        Dim List = CType(Find(F, "Lsv_QS"), ListView)
        Assert.Equal({"招商证券 zszq", "国泰君安 gtja"}, List.Items.Cast(Of ListViewItem).Select(Function(I) I.Text))
        Assert.True(List.Items(1).Selected)
        Assert.Equal("当前券商：gtja", Find(F, "Lbl_CurrentQS").Text)
        List.Items(0).Selected = True
        CType(Find(F, "Btn_OK"), Button).PerformClick()
        Assert.Equal(DialogResult.OK, F.DialogResult)
        ' Only the QSID value changes; the section, Port and line endings stay as they were.
        Assert.Equal(Conn.Replace("gtja", "zszq"), File.ReadAllText(Path.Combine(Dir, "Connect.cfg")))

        ' With Connect.cfg locked, OK says that saving failed.
        Dim Message As Form = Nothing
        F = ShowSelectQS()
        Using Lock As New FileStream(Path.Combine(Dir, "Connect.cfg"), FileMode.Open, FileAccess.Read, FileShare.None)
            OnModal(Sub(M)
                        Message = M
                        M.Close()
                    End Sub)
            ' Item 1 differs from the now current entry, so OK tries to write and meets the lock.
            CType(Find(F, "Lsv_QS"), ListView).Items(1).Selected = True
            CType(Find(F, "Btn_OK"), Button).PerformClick()
        End Using
        Assert.NotNull(Message)
    End Sub

    <Fact>
    Public Sub GetOrSetTextFile()
        Dim Dir As String = NewClientDir(Conn)
        Dim F As New TDXLdr.FormTDXSelectQS
        ' Get on a missing file returns empty text and creates the file along with its subfolder.
        Assert.Equal("", F.GetOrSetTextFile(Dir, "Get", "sub", "new.txt"))
        Assert.True(File.Exists(Path.Combine(Dir, "sub", "new.txt")))
        Assert.Equal("abc", F.GetOrSetTextFile(Dir, "Set", "sub", "new.txt", "abc"))
        Assert.Equal("abc", File.ReadAllText(Path.Combine(Dir, "sub", "new.txt")))
    End Sub

    <Fact>
    Public Sub ConnectCfgWithoutQSIDOrWithUnlistedQSID()
        Dim Plain As String = "[HQ]" & vbCrLf & "Port=7709"
        Dim Dir As String = NewClientDir(Plain)
        Dim F = ShowSelectQS()
        Assert.Equal("当前券商：", Find(F, "Lbl_CurrentQS").Text)
        CType(Find(F, "Lsv_QS"), ListView).Items(0).Selected = True
        CType(Find(F, "Btn_OK"), Button).PerformClick()
        ' With no QSID line, OK appends one: the text lacked a final line break, so one goes
        ' before QSID=zszq and another after it.
        Assert.Equal(Plain & vbCrLf & "QSID=zszq" & vbCrLf, File.ReadAllText(Path.Combine(Dir, "Connect.cfg")))

        Dir = NewClientDir(Conn.Replace("gtja", "abcd"))
        F = ShowSelectQS()
        ' An unlisted QSID still shows in the label but selects no item.
        Assert.Equal("当前券商：abcd", Find(F, "Lbl_CurrentQS").Text)
        Assert.Equal(0, CType(Find(F, "Lsv_QS"), ListView).SelectedItems.Count)
        CType(Find(F, "Lsv_QS"), ListView).Items(1).Selected = True
        CType(Find(F, "Btn_OK"), Button).PerformClick()
        Assert.Equal(Conn, File.ReadAllText(Path.Combine(Dir, "Connect.cfg")))
    End Sub

    ' The file is changed on disk after the dialog has read it: a write would put the old text back.
    <Theory>
    <InlineData("Btn_OK", 1, DialogResult.OK)>
    <InlineData("Btn_OK", -1, DialogResult.OK)>
    <InlineData("Btn_Cancel", 0, DialogResult.Cancel)>
    Public Sub OkOnCurrentOrNoneAndCancelWriteNothing(Button As String, Selected As Integer, Result As DialogResult)
        Dim Dir As String = NewClientDir(Conn)
        Dim F = ShowSelectQS()
        Dim List = CType(Find(F, "Lsv_QS"), ListView)
        ' The dialog preselects the current entry, item 1; clearing first makes -1 mean no
        ' selection at all.
        List.SelectedItems.Clear()
        If Selected >= 0 Then List.Items(Selected).Selected = True
        File.WriteAllText(Path.Combine(Dir, "Connect.cfg"), "changed")
        CType(Find(F, Button), Button).PerformClick()
        Assert.Equal(Result, F.DialogResult)
        Assert.Equal("changed", File.ReadAllText(Path.Combine(Dir, "Connect.cfg")))
    End Sub

    <Fact>
    Public Sub StartButtonRunsTradingClient()
        Dim Dir As String = NewClientDir(Conn)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tc.exe"), Path.Combine(Dir, "Tc.exe"))
        Using Main As New TDXLdr.TDXLdr
            Main.Show()
            CType(Find(Main, "Btn_StartTrade"), Button).PerformClick()
        End Using
        Dim Log As String = Path.Combine(Dir, "Tc.log")
        ' The client runs as its own process; wait up to 10 s, 100 tries of 100 ms, for its log.
        For I As Integer = 1 To 100
            If File.Exists(Log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Tc.exe logs the QSID it read from Connect.cfg beside itself, the file NewClientDir
        ' wrote.
        Assert.Equal("Tc connects with QSID=gtja" & vbCrLf, File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub StartButtonWithoutTradingClientSaysSo()
        NewClientDir(Conn)
        Dim Message As Form = Nothing
        Using Main As New TDXLdr.TDXLdr
            Main.Show()
            OnModal(Sub(F)
                        Message = F
                        F.Close()
                    End Sub)
            ' The fresh folder has no Tc.exe, so the click shows a message box instead of starting
            ' a process.
            CType(Find(Main, "Btn_StartTrade"), Button).PerformClick()
        End Using
        Assert.NotNull(Message)
    End Sub
End Class
