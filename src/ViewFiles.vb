''' <summary>
''' Builds a text outline of OGU.oldList in lbOldFile and OGU.newList in lbNewFile, adding a "g"
''' line when the group changes, an indented "usemtl" line when the material changes, and a blank
''' line between groups.
''' </summary>
Public Class ViewFiles

    Private Sub ViewFiles_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Sub showFilesContents()
        Dim currentGroup As String = String.Empty
        Dim currentUsemtl As String = String.Empty
        Dim T As GUF
        ' Both boxes are cleared first, so repeated calls rebuild the outlines instead of
        ' appending.
        lbOldFile.Items.Clear()
        lbNewFile.Items.Clear()
        For Each T In OGU.oldList
            If T.group <> currentGroup Then
                ' No blank line goes before the first group; an entry whose group is empty while
                ' currentGroup is still empty gets no "g" line.
                If currentGroup <> String.Empty Then
                    lbOldFile.Items.Add("")
                End If
                currentGroup = T.group
                lbOldFile.Items.Add("g " & T.group)
            End If
            ' currentUsemtl survives group changes, so a group starting with the previous
            ' material gets no usemtl line.
            If T.usemtl <> currentUsemtl Then
                currentUsemtl = T.usemtl
                lbOldFile.Items.Add("     usemtl " & T.usemtl)
            End If
        Next
        ' Resetting means the new list's first group and material are written even if they match
        ' where the old list ended.
        currentGroup = String.Empty
        currentUsemtl = String.Empty
        For Each R As GUF In OGU.newList
            If R.group <> currentGroup Then
                If currentGroup <> String.Empty Then
                    lbNewFile.Items.Add("")
                End If
                currentGroup = R.group
                lbNewFile.Items.Add("g " & R.group)
            End If
            If R.usemtl <> currentUsemtl Then
                currentUsemtl = R.usemtl
                lbNewFile.Items.Add("     usemtl " & R.usemtl)
            End If
        Next
    End Sub

End Class
