Public NotInheritable Class AboutBox1
    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Me.Text = String.Format("About {0}", "Evdeza Creator Migration Tool")
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = "Evdeza Creator Migration Tool"
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = "© 2016 Evdeza Corp."
        Me.LabelCompanyName.Text = "EVDEZA Corporation"
        Me.TextBoxDescription.Text = My.Application.Info.Description

        ' The Evdeza text above stays for any other service value, so it must be set before this
        ' check; the version label is shared by every brand.
        If PRILALIO.service = "Calravio" Then
            Me.Text = String.Format("About {0}", "Calravio Creator Migration Tool")
            Me.Icon = My.Resources.favicon_calravio
            Me.LabelProductName.Text = "Calravio"
            Me.LabelCopyright.Text = "© 2016 Calravio"
            Me.LabelCompanyName.Text = "Calravio"
            ' Replace is case-sensitive, so only the exact spelling "Evdeza" in the assembly
            ' description is swapped.
            Me.TextBoxDescription.Text = My.Application.Info.Description.Replace("Evdeza", "Calravio")
        ElseIf PRILALIO.service = "Torvovo" Then
            Me.Text = String.Format("About {0}", "Torvovo Creator Migration Tool")
            ' The icon is only changed in these branches; otherwise the designer icon stays.
            Me.Icon = My.Resources.favicon_brilanix
            Me.LabelProductName.Text = "TorvoVo"
            Me.LabelCopyright.Text = "© 2016 TorvoVo"
            Me.LabelCompanyName.Text = "TorvoVo"
            Me.TextBoxDescription.Text = My.Application.Info.Description.Replace("Evdeza", "TorvoVo")
        End If
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
