' Keeps a most-recent-first list of up to eight opened file paths in the application's settings
' store (GetSetting/SaveSetting under the application title and the ThisKey section, values
' RecentFile1 to RecentFile8) and mirrors it into ListBox1, which acts as a hover drop-down beside
' ToolStrip1. UpdateFileMenu drives an update: GetRecentFiles loads the stored values into
' ListBox1, OnRecentFilesList checks membership against those items, then either WriteRecentFiles
' shifts every entry down a slot or ReArrangeFileList moves an existing entry to slot 1, and the
' list is reloaded. The mouse handlers share mouseIndex: MouseMove sets it to the hovered row and
' MouseClick opens that row's path. Option Compare Text makes every = between strings here
' case-insensitive.
Option Compare Text
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error, such as indexing past the returned array when fewer than eight values are stored,
    ''' jumps to errorhandler and ends silently, leaving the rows already added in the list.
    ''' </summary>
    Private Sub ToolStripButton13_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        'first get the RECENTFILES history from the registry

        On Error GoTo errorhandler

        If Not IsNothing(GetSetting(My.Application.Info.Title, ThisKey, "RecentFile1", "")) Then
            ' Get current RECENTFILES list.
            Dim RecentFilesArray As Object = GetAllSettings(My.Application.Info.Title, ThisKey)
            'clear the list box
            ListBox1.Items.Clear()
            ' The drop-down is shown with its left edge at the toolstrip's width, just to the
            ' right of the toolstrip.
            ListBox1.Visible = True
            ListBox1.Left = ToolStrip1.Width
            ' populate the drop down list box with the files we have recently opened
            If Len(RecentFilesArray(0, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(0, 1))
            End If
            If Len(RecentFilesArray(1, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(1, 1))
            End If
            If Len(RecentFilesArray(2, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(2, 1))
            End If
            If Len(RecentFilesArray(3, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(3, 1))
            End If
            If Len(RecentFilesArray(4, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(4, 1))
            End If
            If Len(RecentFilesArray(5, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(5, 1))
            End If
            If Len(RecentFilesArray(6, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(6, 1))
            End If
            If Len(RecentFilesArray(7, 1)) > 0 Then
                ListBox1.Items.Add(RecentFilesArray(7, 1))
            End If
        End If
        Exit Sub
errorhandler:
    End Sub
    ''' <summary>
    ''' Collects files whose names end with ext (".txt" gives the pattern "*.txt"), first in path
    ''' itself and then depth-first through each subdirectory. A subdirectory that raises
    ''' UnauthorizedAccessException is skipped with its whole subtree, but an error listing path
    ''' itself reaches the caller.
    ''' </summary>
    Public Function SearchPath(ByVal path As String, ByVal ext As String) As List(Of FileInfo)
        Dim di As New DirectoryInfo(path)
        Dim aryFi As FileInfo() = di.GetFiles("*" & ext)
        Dim fi As List(Of FileInfo) = New List(Of FileInfo)
        fi.AddRange(aryFi)

        Dim diSub As DirectoryInfo() = di.GetDirectories()
        For Each d As DirectoryInfo In diSub
            Try
                fi.AddRange(SearchPath(d.FullName, ext))
            Catch ex As UnauthorizedAccessException
                'keep going
            End Try
        Next


        Return fi

    End Function
    Public Function GetUserName() As String
        Dim AnnoyingSplit As String() = Split(My.User.Name, "\", -1, vbTextCompare)
        Return AnnoyingSplit(1) 'return username without domain 
    End Function

    ''' <summary>
    ''' Walks from slot 7 down to slot 1 so each value is copied into the next slot before that slot
    ''' is itself read; going upward would copy slot 1 into every later slot. Slot 8's old value is
    ''' overwritten by slot 7 and dropped. Example: with 1=A and 2=B, slot 3 becomes B, slot 2
    ''' becomes A, then slot 1 becomes the new file.
    ''' </summary>
    Public Sub WriteRecentFiles(ByRef OpenFileName As Object)
        Dim I As Short, LastFileS As String
        'BUBBLE LATEST FILES UP THE LIST
        For I = 7 To 1 Step -1
            LastFileS = "RecentFile" & I
            Dim RecentFileS As String = GetSetting(My.Application.Info.Title, ThisKey, LastFileS, "")
            If RecentFileS <> "" Then
                ' & binds looser than +, so I + 1 is added first: I = 7 gives "RecentFile8".
                LastFileS = "RecentFile" & I + 1
                SaveSetting(My.Application.Info.Title, ThisKey, LastFileS, RecentFileS)
            End If
        Next I
        SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 1, CStr(OpenFileName))
    End Sub
    Public Sub UpdateFileMenu(ByRef Filename As Object)
        ' Membership is tested against ListBox1, not the stored settings, so the list box is
        ' filled with the current list first (a new window starts with it empty).
        GetRecentFiles()
        If Not OnRecentFilesList(Filename) Then
            WriteRecentFiles(Filename)
        Else
            ReArrangeFileList(Filename)
        End If

        ' Reloads ListBox1 so it shows the settings just rewritten.
        GetRecentFiles()
    End Sub
    Public Sub GetRecentFiles()
        On Error GoTo errorhandler

        If IsNothing(GetSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 1, "")) Then
            Exit Sub
        End If
        ' Get current RECENTFILES list.
        Dim RecentFilesArray As Object = GetAllSettings(My.Application.Info.Title, ThisKey)
        ' The list is cleared before the array is examined, so a later error leaves it empty.
        ListBox1.Items.Clear()

        ' UBound of the first dimension is the stored value count minus one; each block adds
        ' exactly that many values, so one to eight are shown and a count over eight adds none.
        If UBound(RecentFilesArray, 1) = 0 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
        End If
        If UBound(RecentFilesArray, 1) = 1 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
        End If
        If UBound(RecentFilesArray, 1) = 2 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
            ListBox1.Items.Add(RecentFilesArray(2, 1))
        End If
        If UBound(RecentFilesArray, 1) = 3 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
            ListBox1.Items.Add(RecentFilesArray(2, 1))
            ListBox1.Items.Add(RecentFilesArray(3, 1))
        End If
        If UBound(RecentFilesArray, 1) = 4 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
            ListBox1.Items.Add(RecentFilesArray(2, 1))
            ListBox1.Items.Add(RecentFilesArray(3, 1))
            ListBox1.Items.Add(RecentFilesArray(4, 1))
        End If
        If UBound(RecentFilesArray, 1) = 5 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
            ListBox1.Items.Add(RecentFilesArray(2, 1))
            ListBox1.Items.Add(RecentFilesArray(3, 1))
            ListBox1.Items.Add(RecentFilesArray(4, 1))
            ListBox1.Items.Add(RecentFilesArray(5, 1))
        End If
        If UBound(RecentFilesArray, 1) = 6 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
            ListBox1.Items.Add(RecentFilesArray(2, 1))
            ListBox1.Items.Add(RecentFilesArray(3, 1))
            ListBox1.Items.Add(RecentFilesArray(4, 1))
            ListBox1.Items.Add(RecentFilesArray(5, 1))
            ListBox1.Items.Add(RecentFilesArray(6, 1))
        End If
        If UBound(RecentFilesArray, 1) = 7 Then
            ListBox1.Items.Add(RecentFilesArray(0, 1))
            ListBox1.Items.Add(RecentFilesArray(1, 1))
            ListBox1.Items.Add(RecentFilesArray(2, 1))
            ListBox1.Items.Add(RecentFilesArray(3, 1))
            ListBox1.Items.Add(RecentFilesArray(4, 1))
            ListBox1.Items.Add(RecentFilesArray(5, 1))
            ListBox1.Items.Add(RecentFilesArray(6, 1))
            ListBox1.Items.Add(RecentFilesArray(7, 1))
        End If

' Normal completion also falls through this label, so both paths end here.
errorhandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Compares up to eight rows with Filename, case-insensitively. Reading a row past Items.Count
    ''' raises an error that the handler turns into False, so a short list with no match returns
    ''' False.
    ''' </summary>
    Public Function OnRecentFilesList(ByVal Filename As Object) As Boolean
        On Error GoTo errorhandler
        If ListBox1.Items(0) = Filename Then Return True
        If ListBox1.Items(1) = Filename Then Return True
        If ListBox1.Items(2) = Filename Then Return True
        If ListBox1.Items(3) = Filename Then Return True
        If ListBox1.Items(4) = Filename Then Return True
        If ListBox1.Items(5) = Filename Then Return True
        If ListBox1.Items(6) = Filename Then Return True
        If ListBox1.Items(7) = Filename Then Return True
        Return False
errorhandler:
        Return False
    End Function
    ''' <summary>
    ''' Assumes ListBox1 holds the stored list in slot order. The ElseIf chain stops at the first
    ''' match, so rows after it are never read. If Filename is not found, NewFile stays 0, no block
    ''' below matches, and execution reaches finished, writing Filename to slot 1 only.
    ''' </summary>
    Public Sub ReArrangeFileList(ByRef Filename As Object)
        ' NewFile becomes the 1-based position of Filename.
        Dim NewFile As Short
        ' Set NewFile value to location in listbox array
        ' of recent file that was just opened.
        If Filename = ListBox1.Items(0) Then
            NewFile = 1
        ElseIf Filename = ListBox1.Items(1) Then
            NewFile = 2
        ElseIf Filename = ListBox1.Items(2) Then
            NewFile = 3
        ElseIf Filename = ListBox1.Items(3) Then
            NewFile = 4
        ElseIf Filename = ListBox1.Items(4) Then
            NewFile = 5
        ElseIf Filename = ListBox1.Items(5) Then
            NewFile = 6
        ElseIf Filename = ListBox1.Items(6) Then
            NewFile = 7
        ElseIf Filename = ListBox1.Items(7) Then
            NewFile = 8
        End If

        ' f1 to f7 take the first seven rows, guarded by ItemCount so missing rows leave them
        ' Nothing; row 8 is never needed because only rows above the match move.
        Dim f7, f6, f5, f4, f3, f2, f1 As String
        ' Write Recent Files to Registry.
        Dim ItemCount As Integer = ListBox1.Items.Count
        If ItemCount <> 0 Then
            f1 = ListBox1.Items(0)
            If ItemCount <> 1 Then
                f2 = ListBox1.Items(1)
                If ItemCount <> 2 Then
                    f3 = ListBox1.Items(2)
                    If ItemCount <> 3 Then
                        f4 = ListBox1.Items(3)
                        If ItemCount <> 4 Then
                            f5 = ListBox1.Items(4)
                            If ItemCount <> 5 Then
                                f6 = ListBox1.Items(5)
                                If ItemCount <> 6 Then
                                    f7 = ListBox1.Items(6)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Already first, so the stored order is left as is.
        If NewFile = 1 Then Exit Sub
        ' For a match at position N, rows 1 to N-1 move down one slot and slot N takes row N-1, so
        ' the old entry is overwritten while later slots stay untouched. Example: A,B,C,D with C
        ' at 3 writes 2=A, 3=B, then 1=C, giving C,A,B,D.
        If NewFile = 2 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            GoTo finished
        End If
        If NewFile = 3 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 3, f2)
            GoTo finished
        End If
        If NewFile = 4 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 3, f2)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 4, f3)
            GoTo finished
        End If
        If NewFile = 5 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 3, f2)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 4, f3)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 5, f4)
            GoTo finished
        End If
        If NewFile = 6 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 3, f2)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 4, f3)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 5, f4)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 6, f5)
            GoTo finished
        End If
        If NewFile = 7 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 3, f2)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 4, f3)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 5, f4)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 6, f5)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 7, f6)
            GoTo finished
        End If
        If NewFile = 8 Then
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 2, f1)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 3, f2)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 4, f3)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 5, f4)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 6, f5)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 7, f6)
            SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 8, f7)
            GoTo finished
        End If
finished:
        SaveSetting(My.Application.Info.Title, ThisKey, "RecentFile" & 1, CStr(Filename))
    End Sub

    Private Sub ListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        'get the full path name of the selected item     
        On Error GoTo errorhandler
        ' The path comes from mouseIndex, the row last hovered in MouseMove, not from the click
        ' point; at -1 the index raises an error and the handler exits without hiding the list.
        Dim Path As String = ListBox1.Items(mouseIndex)
        ListBox1.Visible = False
        ' Unless JustStarted is True, Form3 is shown modally first, and the file is opened only if
        ' CancelCommand is not set afterwards.
        If JustStarted = False Then
            Form3.ShowDialog()
            If CancelCommand Then Return
        End If

        OpenFile(Path)
        Return
errorhandler:
    End Sub

    Private Sub ListBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.MouseHover
    End Sub

    Private Sub ListBox1_MouseLeave(sender As Object, e As EventArgs) Handles ListBox1.MouseLeave
        ' Hides the drop-down once the pointer leaves it, so it stays open only while hovered.
        ListBox1.Visible = False
    End Sub

    Private Sub ListBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseMove
        ' Get the index of the ListBox item the mouse is hovering over.
        Dim index As Integer = Me.ListBox1.IndexFromPoint(e.Location)
        ' Work happens only when the hovered row changes; both the old and the new row rectangles
        ' are invalidated so each repaints.
        If index <> mouseIndex Then

            If (mouseIndex > -1) Then

                ' If the mouse was previously hovering over a valid ListBox
                ' item, retrieve the index of the now-unhovered item and
                ' continue.
                Dim previousHoverIndex As Integer = mouseIndex

                ' Reset the mouseIndex value.
                mouseIndex = -1

                ' Ensure that the previously hovered item index is valid in 
                ' the case that the list items were modified during our brief
                ' hover.
                If (previousHoverIndex <= (Me.ListBox1.Items.Count - 1)) Then

                    ' Invalidate the previous item area to force a repaint.
                    Me.ListBox1.Invalidate(Me.ListBox1.GetItemRectangle(previousHoverIndex))

                End If

            End If

            ' Set the new mouse-over item value.
            mouseIndex = index

            If (mouseIndex > -1) Then

                ' Invalidate the area containing the newly-selected item
                ' to force a repaint.
                Me.ListBox1.Invalidate(Me.ListBox1.GetItemRectangle(mouseIndex))

            End If

        End If
        ' Runs on every move, so the selection follows the pointer, and -1 clears it.
        ListBox1.SelectedIndex = mouseIndex
    End Sub

    Private Sub ListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    End Sub
End Class
