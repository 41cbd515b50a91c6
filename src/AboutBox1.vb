Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        ' Must come before the labels, because LabelProductName copies Me.Text.
        Me.Text = frmMaster.AppString
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = Me.Text
        ' AppVersion is divided by 10 and shown with one decimal in the current culture, so 23
        ' reads Version 2.3.
        Me.LabelVersion.Text = "Version " & (frmMaster.AppVersion / 10).ToString("N1")
        Me.LabelCopyright.Text = "Copyright (C) 2018 Contoso Engineering Ltd."
        Me.LabelCompanyName.Text = ""
        Me.TextBoxDescription.Text = "Description:" & vbCrLf & vbCrLf & frmMaster.AppString & ": Collect data from and configure the PCM hardware by Contoso Engineering Ltd. Written by John Smith, www.contoso-engineering.example"
    End Sub

    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        Me.Close()

    End Sub

End Class
