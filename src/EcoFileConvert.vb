Module EcoFileConvert

    '----------------------------------------------------
    '    Ecoデータファイルを旧フォーマットへ変換
    '----------------------------------------------------
    ' Converts DATA/CHnn/yyyymmdd.CSV in place: each record "yyyy/mm/dd hh:mm,value" loses its
    ' date, which the file name carries, and becomes "hh:mm,value".
    ' Returns 0 when converted, -1 when the file does not exist, -2 when its .BAK already exists
    ' (converted before; nothing is touched), -3 when a record is not of the file's own day or
    ' the file can't be read or written (the file stays as it was and no .BAK is written).
    Public Function DoConvertEcoFile(ByVal WRK_YYYY As Integer, ByVal WRK_MM As Integer, ByVal WRK_DD As Integer, _
                                     ByVal WRK_CHNo As Integer, ByVal bMakeBackup As Boolean) As Integer

        Dim WRK_Dir As String = IO.Path.Combine("DATA", "CH" & WRK_CHNo.ToString("00"))
        Dim WRK_Name As String = WRK_YYYY.ToString("0000") & WRK_MM.ToString("00") & WRK_DD.ToString("00")
        Dim WRK_EcoFile As String = IO.Path.Combine(WRK_Dir, WRK_Name & ".CSV")
        Dim WRK_BakFile As String = IO.Path.Combine(WRK_Dir, WRK_Name & ".BAK")
        Dim WRK_Date As String = WRK_YYYY.ToString("0000") & "/" & WRK_MM.ToString("00") & "/" & WRK_DD.ToString("00") & " "
        Dim WRK_Lines() As String
        Dim i4_Line As Integer

        If Not IO.File.Exists(WRK_EcoFile) Then
            Return -1
        End If
        If IO.File.Exists(WRK_BakFile) Then
            Return -2
        End If

        Try
            '読込
            WRK_Lines = IO.File.ReadAllLines(WRK_EcoFile)
            For i4_Line = 0 To WRK_Lines.Length - 1
                If Not WRK_Lines(i4_Line).StartsWith(WRK_Date, StringComparison.Ordinal) Then
                    Return -3
                End If
                WRK_Lines(i4_Line) = WRK_Lines(i4_Line).Substring(WRK_Date.Length)
            Next i4_Line

            ' Opened for writing first, so that a file that can't be written keeps its text and
            ' gets no .BAK.
            IO.File.Open(WRK_EcoFile, IO.FileMode.Open, IO.FileAccess.ReadWrite).Dispose()

            'バックアップ
            If bMakeBackup Then
                IO.File.Copy(WRK_EcoFile, WRK_BakFile)
            End If

            '書込
            IO.File.WriteAllLines(WRK_EcoFile, WRK_Lines)

        Catch ex As Exception
            Return -3
        End Try

        Return 0

    End Function

End Module
