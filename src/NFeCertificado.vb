Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The certificate that signs and authenticates the NF-e calls, taken from the current user's
''' personal store and shared by the whole process.
''' </summary>
Public Class NFeCertificado

    Public Shared oCertificado As X509Certificate2

    Private Shared Function Certificados() As X509Certificate2Collection
        Dim myX509Store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        myX509Store.Open(OpenFlags.ReadOnly)
        Certificados = New X509Certificate2Collection(myX509Store.Certificates)
        myX509Store.Close()
    End Function

    ''' <summary>
    ''' Takes the certificate whose subject is Nome and that holds its private key.
    ''' </summary>
    Public Sub GetCertificate(ByVal Nome As String)
        If IsEmpty(Nome) Then Exit Sub
        For Each cert As X509Certificate2 In Certificados().Find(X509FindType.FindBySubjectDistinguishedName, Nome, False)
            If cert.HasPrivateKey Then
                oCertificado = cert
                Exit Sub
            End If
        Next
        SendError("Certificado não encontrado: " & Nome, "NFeCertificado.GetCertificate", False)
    End Sub

    ''' <summary>
    ''' Lists the store's certificates with a private key; True when the user picks one.
    ''' </summary>
    Public Function SelecionarCertificado() As Boolean
        Dim lstCert As New List(Of X509Certificate2)
        For Each cert As X509Certificate2 In Certificados()
            If cert.HasPrivateKey Then lstCert.Add(cert)
        Next
        Using frm As New Form With {.Text = "Selecione um certificado", .ClientSize = New Size(520, 230), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False}
            Dim lst As New ListBox With {.Location = New Point(10, 10), .Size = New Size(500, 180)}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(354, 198)}
            Dim cancel As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(435, 198)}
            For Each cert In lstCert
                lst.Items.Add(cert.Subject & "  (válido até " & cert.NotAfter.ToShortDateString & ")")
            Next
            frm.Controls.AddRange({lst, ok, cancel})
            frm.AcceptButton = ok
            frm.CancelButton = cancel
            AddHandler frm.Load, Sub() If lstCert.Count > 0 Then lst.SelectedIndex = 0
            If frm.ShowDialog() <> DialogResult.OK OrElse lst.SelectedIndex < 0 Then Return False
            oCertificado = lstCert(lst.SelectedIndex)
            Return True
        End Using
    End Function

End Class
