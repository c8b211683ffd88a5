''' <summary>
''' A Windows form that takes a year/month range and a channel range, then calls DoConvertEcoFile
''' once for every day of every month in that range, for each channel, and counts the results. The
''' Loc_ fields are shared state. Load fills them with defaults, DoDispScreen shows them,
''' DoGetScreen reads them back and validates them, and DoConvertEcoFileProc walks them. Submit runs
''' DoConvertEcoFileProc only after DoGetScreen returns 0, and the form closes once the run ends.
''' </summary>
Public Class FrmMain

    '----------------------------------------------------
    '    内部変数定義
    '----------------------------------------------------
    Dim Loc_FrYYYY As Integer = 0
    ''' <summary>
    ''' These range bounds hold unchecked text values until DoGetScreen accepts them. After that,
    ''' months are 1–12, channels are 1–89, and the From values are not after the To values.
    ''' </summary>
    Dim Loc_FrMM As Integer = 0
    Dim Loc_ToYYYY As Integer = 0
    Dim Loc_ToMM As Integer = 0
    Dim Loc_FrCH As Integer = 0
    Dim Loc_ToCH As Integer = 0
    ''' <summary>
    ''' Passed unchanged to every DoConvertEcoFile call in the run.
    ''' </summary>
    Dim Loc_bMakeBackup As Boolean = True

    ''' <summary>
    ''' The outer loop runs over channels, a middle loop walks months across year boundaries, and
    ''' the inner loop runs over days. The day count comes from KSPBAS1.KSPDaysInMonth.
    ''' </summary>
    Private Sub DoConvertEcoFileProc()

        Dim i4_DoCNT As Integer = 0
        Dim i4_OKCNT As Integer = 0
        Dim i4_NFCNT As Integer = 0
        Dim i4_NBCNT As Integer = 0
        Dim i4_NGCNT As Integer = 0

        '    処理
        Dim i_STS As Integer
        Dim WRK_CHNo As Integer
        Dim WRK_YYYY As Integer, WRK_MM As Integer, WRK_DD As Integer
        Dim LastDD As Integer = 0
        Dim sMsg As String

        For WRK_CHNo = Loc_FrCH To Loc_ToCH
            WRK_YYYY = Loc_FrYYYY
            WRK_MM = Loc_FrMM
            ' Example: From 2023/11 To 2024/01 visits 2023/11, 2023/12 and 2024/01. At 2024/02 the
            ' year matches the To year but the month exceeds it, so the check below exits.
            Do While True
                If WRK_YYYY > Loc_ToYYYY Then
                    Exit Do
                End If
                If (WRK_YYYY = Loc_ToYYYY) AndAlso WRK_MM > Loc_ToMM Then
                    Exit Do
                End If
                LastDD = KSPBAS1.KSPDaysInMonth(WRK_YYYY, WRK_MM)
                For WRK_DD = 1 To LastDD

                    lblMsg.Text = "処理中: CH" & WRK_CHNo.ToString("00") & ":" & WRK_YYYY.ToString("0000") & "/" & WRK_MM.ToString("00") & "/" & WRK_DD.ToString("00")
                    ' Forces the label to repaint, because the loop runs on the UI thread and no
                    ' paint message is processed until it ends.
                    lblMsg.Refresh()

                    i_STS = DoConvertEcoFile(WRK_YYYY, WRK_MM, WRK_DD, WRK_CHNo, Loc_bMakeBackup)

                    i4_DoCNT = i4_DoCNT + 1

                    ' The status codes match the summary labels: 0 OK, -1 no file, -2 already
                    ' backed up, -3 processing error. Any other value counts only toward the
                    ' total.
                    Select Case i_STS
                        Case 0
                            i4_OKCNT = i4_OKCNT + 1
                        Case -1
                            i4_NFCNT = i4_NFCNT + 1
                        Case -2
                            i4_NBCNT = i4_NBCNT + 1
                        Case -3
                            i4_NGCNT = i4_NGCNT + 1
                        Case Else
                    End Select

                Next WRK_DD
                ' Month 12 rolls over to month 1 of the next year.
                WRK_MM = WRK_MM + 1
                If WRK_MM > 12 Then
                    WRK_MM = 1
                    WRK_YYYY = WRK_YYYY + 1
                End If
            Loop
        Next WRK_CHNo

        '表示
        sMsg = "全体数=" & i4_DoCNT.ToString() & _
        vbNewLine & "処理OK数=" & i4_OKCNT.ToString() & _
        vbNewLine & "ファイルなし数=" & i4_NFCNT.ToString() & _
        vbNewLine & "バックアップ済数=" & i4_NBCNT.ToString() & _
        vbNewLine & "処理エラー数=" & i4_NGCNT.ToString

        ' Shown once after every channel has finished.
        MsgBox(sMsg, vbOKOnly, Me.Text)

    End Sub

    Private Sub DoInitScreen()
        lblMsg.Text = ""

        DoDispScreen()
    End Sub
    ''' <summary>
    ''' Years are shown with 4 digits, months and channels with 2 digits.
    ''' </summary>
    Private Sub DoDispScreen()
        txtFrYYYY.Text = Loc_FrYYYY.ToString("0000")
        txtFrMM.Text = Loc_FrMM.ToString("00")

        txtToYYYY.Text = Loc_ToYYYY.ToString("0000")
        txtToMM.Text = Loc_ToMM.ToString("00")

        txtFrCHNo.Text = Loc_FrCH.ToString("00")
        txtToCHNo.Text = Loc_ToCH.ToString("00")

        chkMakeBackup.Checked = Loc_bMakeBackup
    End Sub

    ''' <summary>
    ''' Returns 0 only when every check passes, and -1 otherwise. On a failed check, focus moves to
    ''' the first offending box. Non-numeric text gives 0 from Val, which fails the range checks.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        DoGetScreen = -1

        ' With the option unchecked, nothing is read and the general message is shown.
        If (chkEcoFileConvert.Checked) Then

            Loc_FrYYYY = Val(txtFrYYYY.Text.Trim)
            Loc_FrMM = Val(txtFrMM.Text.Trim)
            Loc_ToYYYY = Val(txtToYYYY.Text.Trim)
            Loc_ToMM = Val(txtToMM.Text.Trim)
            Loc_FrCH = Val(txtFrCHNo.Text.Trim)
            Loc_ToCH = Val(txtToCHNo.Text.Trim)

            If Loc_FrYYYY < 2000 Then

                Call DoErrMsg1()
                txtFrYYYY.Focus()
                Exit Function

            End If
            If Loc_FrMM < 1 Or Loc_FrMM > 12 Then

                Call DoErrMsg1()
                txtFrMM.Focus()
                Exit Function

            End If

            If Loc_ToYYYY < 2000 Then

                Call DoErrMsg1()
                txtToYYYY.Focus()
                Exit Function

            End If
            If Loc_ToMM < 1 Or Loc_ToMM > 12 Then

                Call DoErrMsg1()
                txtToMM.Focus()
                Exit Function

            End If

            If Loc_FrCH < 1 Or Loc_FrCH > 89 Then

                Call DoErrMsg1()
                txtFrCHNo.Focus()
                Exit Function

            End If

            If Loc_ToCH < 1 Or Loc_ToCH > 89 Then

                Call DoErrMsg1()
                txtToCHNo.Focus()
                Exit Function

            End If

            ' Order is checked by year first. The month is compared only within the same year, so
            ' 2023/12 to 2024/01 passes.
            If Loc_FrYYYY > Loc_ToYYYY Then

                Call DoErrMsg1()
                txtFrYYYY.Focus()
                Exit Function

            End If

            If Loc_FrMM > Loc_ToMM And Loc_FrYYYY = Loc_ToYYYY Then

                Call DoErrMsg1()
                txtFrMM.Focus()
                Exit Function

            End If

            If Loc_FrCH > Loc_ToCH Then

                Call DoErrMsg1()
                txtFrCHNo.Focus()
                Exit Function

            End If

            ' The backup flag is stored only after every range check has passed.
            Loc_bMakeBackup = chkMakeBackup.Checked

            DoGetScreen = 0

        Else

            Call DoErrMsg0()
        End If

    End Function
    Private Sub DoErrMsg0()

        MsgBox("正しく指定してください。", vbOKOnly, Me.Text)

    End Sub
    Private Sub DoErrMsg1()

        MsgBox("入力データが間違っています。", vbOKOnly, Me.Text)

    End Sub

    Private Sub FrmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' The defaults are the previous month, channels 1–2, with backup on.
    ''' </summary>
    Private Sub FrmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        DoCenterForm(Me)

        '処理
        '前月を求める
        Loc_FrYYYY = Today.Year
        Loc_FrMM = Today.Month
        Loc_FrMM = Loc_FrMM - 1
        ' In January the month wraps to December of the prior year, e.g. 2024/01 gives 2023/12.
        If Loc_FrMM < 1 Then
            Loc_FrMM = 12
            Loc_FrYYYY = Loc_FrYYYY - 1
        End If

        ' The range defaults to that single month.
        Loc_ToYYYY = Loc_FrYYYY
        Loc_ToMM = Loc_FrMM
        Loc_FrCH = 1
        Loc_ToCH = 2
        Loc_bMakeBackup = True

        chkEcoFileConvert.Checked = True

        Call DoInitScreen()

    End Sub

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        If (DoGetScreen() <> 0) Then
            Exit Sub
        End If

        ' Both buttons stay disabled for the run, because the form closes right after it.
        btnSubmit.Enabled = False
        btnCancel.Enabled = False

        DoConvertEcoFileProc()

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Closes without running any conversion.
        Me.Close()
    End Sub
End Class
