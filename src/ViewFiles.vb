Public Class ViewFiles

    Private Sub ViewFiles_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Sub showFilesContents()
        Dim tmp As String = String.Empty
        Dim old_tmp As String = String.Empty
        Dim T As GUF
        lbOldFile.Items.Clear()
        lbNewFile.Items.Clear()
        For Each T In OGU.oldList
            If T.group <> tmp Then
                ' No blank separator before the first group header.
                If tmp <> String.Empty Then
                    lbOldFile.Items.Add("")
                End If
                tmp = T.group
                lbOldFile.Items.Add("g " & T.group)
            End If
            ' old_tmp survives group changes, so a group starting with the previous material gets
            ' no usemtl line.
            If T.usemtl <> old_tmp Then
                old_tmp = T.usemtl
                lbOldFile.Items.Add("     usemtl " & T.usemtl)
            End If
        Next
        ' Reset so the new list doesn't inherit the old list's last group and material.
        tmp = String.Empty
        old_tmp = String.Empty
        For Each R As GUF In OGU.newList
            If R.group <> tmp Then
                If tmp <> String.Empty Then
                    lbNewFile.Items.Add("")
                End If
                tmp = R.group
                lbNewFile.Items.Add("g " & R.group)
            End If
            If R.usemtl <> old_tmp Then
                old_tmp = R.usemtl
                lbNewFile.Items.Add("     usemtl " & R.usemtl)
            End If
        Next
    End Sub

End Class
