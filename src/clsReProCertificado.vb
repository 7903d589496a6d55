' Lets the user pick a certificate file and loads it, with a fixed password, into Shared state
' that every instance and caller sees. OpenCertFile shows the dialog, stores the loaded
' certificate in Certificado and sets OpenedCert.
Imports System.Security.Cryptography.X509Certificates

Public Class clsReProCertificado

    Private Shared _Certificado As X509Certificate2
    Private Shared _OpenedCert As Boolean

    Public Shared Property Certificado() As X509Certificate2
        Get
            Return _Certificado
        End Get
        Private Set(ByVal value As X509Certificate2)
            _Certificado = value
        End Set
    End Property

    Shared Property OpenedCert() As Boolean
        Set(ByVal value As Boolean)
            _OpenedCert = value
        End Set
        Get
            Return _OpenedCert
        End Get
    End Property

    Public Sub OpenCertFile()

        Dim certificadoDigital As X509Certificate2
        Dim certFile As String = GetCertFileName()
        ' A cancelled dialog gives an empty file name: OpenedCert becomes False, but any earlier
        ' certificate stays in Certificado.
        If Trim(certFile) = "" Then
            _OpenedCert = False
            Return
        End If

        ' If the file cannot be loaded, the constructor throws and both Certificado and OpenedCert
        ' keep their previous values.
        certificadoDigital = New X509Certificate2(certFile, "<CERTIFICATE_PASSWORD>")
        Certificado = certificadoDigital
        _OpenedCert = True

    End Sub

    Private Function GetCertFileName() As String

        Using dialog As New OpenFileDialog()
        dialog.Title = "Selecione um certificado válido!"
        dialog.Filter = "Arquivos de certificado (CER) *.cer|*.cer|Arquivos de certificado (PFX) *.pfx|*.pfx|Arquivos de certificado (P7B) *.p7b|*.p7b"

        dialog.ShowDialog()

        Return dialog.FileName
        End Using

    End Function

End Class
