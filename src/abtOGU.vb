''' <summary>
''' About window that shows "Version " followed by OGU.OGU_Vers, and OGU.OGU_Vendor, when it loads,
''' and closes when OK is clicked.
''' </summary>
Public Class abtOGU

    Private Sub abtOGU_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & OGU.OGU_Vers
        lblVendor.Text = OGU.OGU_Vendor
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
