Module KSPBAS1

    '----------------------------------------------------
    '    月の日数を求める
    '----------------------------------------------------
    ' February 2024 gives 29, January 2024 gives 31.
    Public Function KSPDaysInMonth(ByVal i4_YYYY As Integer, ByVal i4_MM As Integer) As Integer
        KSPDaysInMonth = Date.DaysInMonth(i4_YYYY, i4_MM)
    End Function

    '----------------------------------------------------
    '    フォームを画面中央に表示する
    '----------------------------------------------------
    ' Centres the form in the working area of the screen it stands on.
    Public Sub DoCenterForm(ByVal frm As Form)
        Dim WRK_Area As Rectangle = Screen.FromControl(frm).WorkingArea

        frm.Location = New Point(WRK_Area.Left + (WRK_Area.Width - frm.Width) \ 2, _
                                 WRK_Area.Top + (WRK_Area.Height - frm.Height) \ 2)
    End Sub

End Module
