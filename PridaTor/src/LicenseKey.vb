''' <summary>
''' Dialog that collects a license key: an invalid entry reveals the hidden error label and keeps
''' the dialog open, while a valid one is stored and closes with OK.
''' </summary>
Public Class LicenseKey

    Private Sub LicenseKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblError.Visible = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim myLicense As String
        myLicense = mtxtLicenseKey.Text

        ' The same upper-cased text is both validated and written, so lowercase input is checked
        ' and saved the same as uppercase.
        If Calculator.ValidateKey(myLicense.ToUpper()) Then
            Calculator.WriteKey(myLicense.ToUpper())
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            lblError.Visible = True
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
