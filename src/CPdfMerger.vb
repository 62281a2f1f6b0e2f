' Concatenates several PDF documents, held as byte arrays, into one PDF that is returned as bytes,
' using PdfSharp. Pages are copied in list order, with each source's pages kept in sequence.
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports System.IO

Public NotInheritable Class CPdfMerger
    Private Sub New()
    End Sub
    Public Shared Function MergeFiles(ByVal sourceFiles As List(Of Byte())) As Byte()
        Dim outputDocument = New PdfDocument()
        Dim memoryStream = New MemoryStream()
        Try
            ' Iterioara pentru toate fisierele PDF in sourceFiles.
            For Each bytes In sourceFiles
                Dim ms = New MemoryStream(bytes)
                ' Import mode is what allows AddPage to copy this document's pages into
                ' outputDocument.
                Dim inputDocument = PdfReader.Open(ms, PdfDocumentOpenMode.Import)
                Dim nrPages As Short = CShort(inputDocument.PageCount)

                ' Iterioara toate paginile documentelor de intrare.
                For i As Short = 0 To nrPages - 1
                    Dim page As PdfPage = inputDocument.Pages(i)
                    outputDocument.AddPage(page)
                Next
                ms.Close()
            Next

            outputDocument.Save(memoryStream)
        Catch ex As Exception
            ' Any failure, such as bytes that are not a readable PDF, surfaces as one wrapping
            ' exception that keeps the original as InnerException.
            Throw New Exception("There has an unexpected exception occured during the pdf merging process.", ex)
        Finally
            outputDocument.Close()
        End Try

        Return memoryStream.ToArray()
    End Function
End Class
