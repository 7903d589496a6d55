''' <summary>
''' The DANFE of a procNFe XML. Rendering to PDF comes with the report stand-in (see README);
''' until then SavePDF says so and the e-mail that asked for the PDF fails with that message.
''' </summary>
Public Class angDANFE

    Public Function SavePDF(ByVal XMLPath As String, ByVal PDFFileName As String) As String
        Throw New Exception("DANFE em PDF indisponível nesta versão [" & PDFFileName & "].")
    End Function

End Class
