''' <summary>
''' Fills the about dialog's title and labels from the application's assembly metadata when it
''' loads, and closes it when OK is clicked.
''' </summary>
Public NotInheritable Class frmAbout

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim ApplicationTitle As String
        ' An empty Title attribute falls back to the assembly name with any extension removed, so
        ' the caption never ends with an empty name.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Informazioni su: {0}", ApplicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = "Nome del software: " & My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Versione software: v{0}", My.Application.Info.Version.ToString)
        ' The description box always shows this fixed legal warning rather than the assembly's
        ' description metadata.
        Me.TextBoxDescription.Text = "Attenzione: la riproduzione o distribuzione non autorizzata di questo programma, o parte di esso, sarà perseguibile civilmente e penalmente!"
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
