' A stand-in for the Visual Basic run-time's GetAllSettings, compiled into the program
' (src/FracRiskwindows.vbproj) so that the program's unqualified calls bind to it. On Windows a
' section's settings come back in the order they were written; Mono's run-time returns them in no
' fixed order, and the recent files list (Form1.RecentFiles.vb) takes each file's slot from its row. This
' returns the run-time's own rows, ordered by the number at the end of each key (RecentFile1,
' RecentFile2, ...), the order in which WriteRecentFiles creates them.
Module OrderedSettings

    Public Function GetAllSettings(AppName As String, Section As String) As Object
        Dim rows As String(,) = Interaction.GetAllSettings(AppName, Section)
        If rows Is Nothing Then Return Nothing
        Dim count As Integer = UBound(rows, 1) + 1
        Dim order = Enumerable.Range(0, count).OrderBy(Function(i) KeyNumber(rows(i, 0))).ToArray()
        Dim sorted(count - 1, 1) As String
        For i = 0 To count - 1
            sorted(i, 0) = rows(order(i), 0)
            sorted(i, 1) = rows(order(i), 1)
        Next
        Return sorted
    End Function

    Private Function KeyNumber(Key As String) As Integer
        Dim digits As String = Key.Substring(Key.TrimEnd("0123456789".ToCharArray()).Length)
        Return If(digits = "", 0, CInt(digits))
    End Function

End Module
