<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives FrmMain as a user does, in a working folder of its own that holds DATA/.
Public Class FrmMainTests
    Implements IDisposable

    ''' <summary>
    ''' The current folder before the test, restored in Dispose so that later tests and the runner
    ''' resolve their paths as before.
    ''' </summary>
    Private ReadOnly Loc_OldDir As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' A fresh random folder under temp, so each test starts with an empty DATA tree and shares no
    ''' files with other tests.
    ''' </summary>
    Private ReadOnly Loc_WorkDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Loc_Form As New FrmMain()

    Public Sub New()
        Directory.CreateDirectory(Loc_WorkDir)
        ' DoConvertEcoFile and MakeEcoFile build paths relative to DATA, so the current folder
        ' decides which files are touched; because it is shared by the whole process, the assembly
        ' turns off parallel test runs.
        Directory.SetCurrentDirectory(Loc_WorkDir)
        ' Showing the form lets the start-up test see its initial field values and its position.
        Loc_Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Loc_Form.Dispose()
        Directory.SetCurrentDirectory(Loc_OldDir)
        ' The old folder is current again at this point, so the work folder and all of DATA under
        ' it can be removed recursively.
        Directory.Delete(Loc_WorkDir, True)
    End Sub

    ''' <summary>
    ''' Creates DATA/ch when missing and returns the relative path, so tests can read the file back
    ''' afterwards.
    ''' </summary>
    Private Shared Function MakeEcoFile(ch As String, name As String, text As String) As String
        Dim sDir As String = Path.Combine("DATA", ch)
        Directory.CreateDirectory(sDir)
        File.WriteAllText(Path.Combine(sDir, name), text)
        Return Path.Combine(sDir, name)
    End Function

    ' Clicks the button, closing every message box it opens; returns how many there were.
    Private Function ClickClosingMessages(btn As Button) As Integer
        Dim i4_Closed As Integer = 0
        ' The timer ticks on the UI thread while a modal message box runs its own message loop, so
        ' the handler can close the box that PerformClick is waiting on.
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick,
                Sub()
                    ' Copied to a list because Close changes OpenForms during the loop; any form
                    ' other than the main one is counted as a message box.
                    For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If frm IsNot Loc_Form Then
                            i4_Closed = i4_Closed + 1
                            frm.Close()
                        End If
                    Next
                End Sub
            tmr.Start()
            btn.PerformClick()
        End Using
        Return i4_Closed
    End Function

    <Fact>
    Public Sub Start_ShowsPreviousMonthChannelsBackupCentred()
        Dim dtPrev As Date = Today.AddMonths(-1)
        Dim rcArea As Drawing.Rectangle = Screen.FromControl(Loc_Form).WorkingArea

        Assert.Equal(dtPrev.Year.ToString("0000"), Loc_Form.txtFrYYYY.Text)
        Assert.Equal(dtPrev.Month.ToString("00"), Loc_Form.txtFrMM.Text)
        Assert.Equal(dtPrev.Year.ToString("0000"), Loc_Form.txtToYYYY.Text)
        Assert.Equal(dtPrev.Month.ToString("00"), Loc_Form.txtToMM.Text)
        Assert.Equal("01", Loc_Form.txtFrCHNo.Text)
        Assert.Equal("02", Loc_Form.txtToCHNo.Text)
        Assert.True(Loc_Form.chkMakeBackup.Checked)
        ' The same centring sum as DoCenterForm: for a working area 1920 wide starting at 0 and a
        ' form 400 wide, Left is 760.
        Assert.Equal(rcArea.Left + (rcArea.Width - Loc_Form.Width) \ 2, Loc_Form.Left)
        Assert.Equal(rcArea.Top + (rcArea.Height - Loc_Form.Height) \ 2, Loc_Form.Top)
    End Sub

    <Fact>
    Public Sub Convert_GoodFileToOldFormat_OthersUntouched()
        Dim sGood As String = "2023/12/01 00:10,12.5" & vbCrLf & "2023/12/01 00:20,13.0" & vbCrLf
        Dim sBad As String = "2024/01/15 00:10,1.0" & vbCrLf & "2024/01/16 00:10,2.0" & vbCrLf
        Dim sGoodFile As String = MakeEcoFile("CH01", "20231201.CSV", sGood)
        Dim sDoneFile As String = MakeEcoFile("CH01", "20240101.CSV", "2024/01/01 00:10,9.0")
        Dim sDoneBak As String = MakeEcoFile("CH01", "20240101.BAK", "bak")
        Dim sBadFile As String = MakeEcoFile("CH02", "20240115.CSV", sBad)

        Loc_Form.txtFrYYYY.Text = "2023"
        Loc_Form.txtFrMM.Text = "12"
        Loc_Form.txtToYYYY.Text = "2024"
        Loc_Form.txtToMM.Text = "01"
        ' Three files are met, yet only one message box appears: one file is converted, one is
        ' skipped because its .BAK exists, and one is left because of a wrong-day record.
        Assert.Equal(1, ClickClosingMessages(Loc_Form.btnSubmit))

        Assert.Equal("00:10,12.5" & Environment.NewLine & "00:20,13.0" & Environment.NewLine, File.ReadAllText(sGoodFile))
        Assert.Equal(sGood, File.ReadAllText(Path.ChangeExtension(sGoodFile, ".BAK")))
        Assert.Equal("2024/01/01 00:10,9.0", File.ReadAllText(sDoneFile))
        Assert.Equal("bak", File.ReadAllText(sDoneBak))
        Assert.Equal(sBad, File.ReadAllText(sBadFile))
        ' With backup on, the record from 16 January makes the conversion return -3 before the
        ' copy, so no .BAK is made.
        Assert.False(File.Exists(Path.ChangeExtension(sBadFile, ".BAK")))
        Assert.True(Loc_Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Mistake_StaysOpenAndTouchesNoFile()
        Dim sText As String = "2023/12/01 00:10,12.5"
        Dim sFile As String = MakeEcoFile("CH01", "20231201.CSV", sText)
        Loc_Form.txtFrYYYY.Text = "2023"
        Loc_Form.txtToYYYY.Text = "2023"
        Loc_Form.txtToMM.Text = "12"

        ' Month 13 is refused with one message, and focus goes back to the box that holds it.
        Loc_Form.txtFrMM.Text = "13"
        Assert.Equal(1, ClickClosingMessages(Loc_Form.btnSubmit))
        Assert.Same(Loc_Form.txtFrMM, Loc_Form.ActiveControl)

        Loc_Form.txtFrMM.Text = "12"
        Loc_Form.chkEcoFileConvert.Checked = False
        Assert.Equal(1, ClickClosingMessages(Loc_Form.btnSubmit))

        Assert.True(Loc_Form.Visible)
        Assert.True(Loc_Form.btnSubmit.Enabled)
        Assert.Equal(sText, File.ReadAllText(sFile))
        ' The folder holds only the CSV, so no .BAK was written either.
        Assert.Single(Directory.GetFiles(Path.GetDirectoryName(sFile)))
    End Sub

    <Fact>
    Public Sub Cancel_ClosesTheForm()
        Loc_Form.btnCancel.PerformClick()
        Assert.True(Loc_Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub DoConvertEcoFile_WithoutBackup_LeavesNoBak_CountsMissingAndBackedUp()
        Dim sFile As String = MakeEcoFile("CH05", "20240229.CSV", "2024/02/29 23:50,7")
        MakeEcoFile("CH05", "20240228.CSV", "2024/02/28 23:50,7")
        MakeEcoFile("CH05", "20240228.BAK", "2024/02/28 23:50,7")

        ' Day 27 has no file, giving -1; day 28 already has a .BAK, giving -2, and its CSV stays
        ' as it was.
        Assert.Equal(-1, DoConvertEcoFile(2024, 2, 27, 5, False))
        Assert.Equal(-2, DoConvertEcoFile(2024, 2, 28, 5, False))

        Assert.Equal(0, DoConvertEcoFile(2024, 2, 29, 5, False))
        ' WriteAllLines ends every line with a newline, so the output gains one that the input
        ' lacked.
        Assert.Equal("23:50,7" & Environment.NewLine, File.ReadAllText(sFile))
        Assert.False(File.Exists(Path.ChangeExtension(sFile, ".BAK")))
    End Sub

    <Fact>
    Public Sub DoConvertEcoFile_FileThatCannotBeWritten_KeepsItAndLeavesNoBak()
        Dim sText As String = "2024/01/31 00:10,1"
        Dim sFile As String = MakeEcoFile("CH01", "20240131.CSV", sText)

        ' This handle shares reading only, so ReadAllLines still succeeds while the ReadWrite open
        ' fails, and -3 is returned before any copy.
        Using fsLock As New FileStream(sFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            Assert.Equal(-3, DoConvertEcoFile(2024, 1, 31, 1, True))
        End Using
        Assert.Equal(sText, File.ReadAllText(sFile))
        Assert.False(File.Exists(Path.ChangeExtension(sFile, ".BAK")))
    End Sub
End Class
