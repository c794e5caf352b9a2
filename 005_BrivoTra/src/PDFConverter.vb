' Reads an HTML file whole, parses it with iTextSharp's HTMLWorker into a list of elements, and
' writes them in order into an A4 PDF, overwriting any existing output file.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports iTextSharp.text.html
Imports iTextSharp.text.rtf
Imports iTextSharp.text.html.simpleparser
Imports System.IO

Module PDFConverter

    Public Sub ConvertHTMLToPDF(ByVal strSourceFile As String, ByVal strOutPutFile As String)
        Dim srHTMLContent As StreamReader = New StreamReader(strSourceFile)
        Dim strHTMLContent As String = srHTMLContent.ReadToEnd()
        srHTMLContent.Close()

        Dim doc As New Document(PageSize.A4, 10, 10, 10, 10)
        Dim srHTMLText As StringReader = New StringReader(strHTMLContent)

        Dim objHTMLContent As Object
        Dim parsedHtmlElements As IList
        Using srPDFContent As New FileStream(strOutPutFile, FileMode.Create)

            Dim pdfDoc As Document = New Document(PageSize.A4, 10, 10, 10, 10)

            ' The writer ties pdfDoc to the output stream, so each later Add becomes PDF content.
            Dim writer = iTextSharp.text.pdf.PdfWriter.GetInstance(pdfDoc, srPDFContent)

            Using reader As StringReader = New StringReader(strHTMLContent)


                ' No style sheet is passed to the parser.
                parsedHtmlElements = HTMLWorker.ParseToList(reader, Nothing)

                ' Open the Document for writing
                pdfDoc.Open()

                For Each objHTMLContent In parsedHtmlElements
                    pdfDoc.Add(objHTMLContent)

                Next

                ' Close finishes the PDF; it must run before the FileStream is disposed.
                pdfDoc.Close()
            End Using

        End Using

    End Sub


End Module
