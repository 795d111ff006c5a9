''' <summary>
''' The About box: name, version, copyright and description from My.Application.Info.
''' </summary>
Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Filled on Load from the assembly's attributes, so the dialog shows whatever the project
    ''' settings hold rather than fixed text.
    ''' </summary>
    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString()
        LabelCopyright.Text = My.Application.Info.Copyright
        TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
