Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The texts come from the plug-in's own assembly, not from the host program that loads it.
        Dim info = FileVersionInfo.GetVersionInfo(GetType(AboutBox).Assembly.Location)
        Me.Text = "关于 " & info.ProductName
        Me.LabelProductName.Text = info.ProductName
        Me.LabelVersion.Text = "版本 " & info.FileVersion
        Me.LabelCopyright.Text = info.LegalCopyright
        Me.LabelCompanyName.Text = info.CompanyName
    End Sub
End Class
