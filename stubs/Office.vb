' Stand-ins for Microsoft Word and Excel (Microsoft.Office.Interop.Word / .Excel), which this
' machine lacks. Open refuses a file that is not a readable Office document (zip or compound
' file); ExportAsFixedFormat writes a one-page PDF file that names the source document.
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop

    Friend Module OfficeFile
        ''' <summary>Reads the document and refuses it unless it starts like a zip or a compound file.</summary>
        Function Lesen(ByVal FileName As Object) As String
            Dim b() As Byte = File.ReadAllBytes(CStr(FileName))
            Dim zip As Boolean = b.Length > 3 AndAlso b(0) = &H50 AndAlso b(1) = &H4B
            Dim cfb As Boolean = b.Length > 7 AndAlso b(0) = &HD0 AndAlso b(1) = &HCF AndAlso b(2) = &H11 AndAlso b(3) = &HE0
            If Not (zip Or cfb) Then Throw New IOException("Not an Office document: " & CStr(FileName))
            Return CStr(FileName)
        End Function

        ''' <summary>Writes a one-page PDF naming the source document.</summary>
        Sub PdfSchreiben(ByVal Ziel As Object, ByVal Quelle As String)
            Dim txt As String = Path.GetFileName(Quelle).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
            Dim inhalt As String = "BT /F1 16 Tf 50 780 Td (" & txt & ") Tj ET"
            Dim objs() As String = {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
                "<< /Length " & inhalt.Length & " >>" & vbLf & "stream" & vbLf & inhalt & vbLf & "endstream",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
            Dim sb As New StringBuilder("%PDF-1.4" & vbLf)
            Dim xref As New StringBuilder("xref" & vbLf & "0 " & (objs.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For i As Integer = 0 To objs.Length - 1
                xref.Append(sb.Length.ToString("0000000000") & " 00000 n " & vbLf)
                sb.Append((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
            Next
            Dim start As Integer = sb.Length
            sb.Append(xref.ToString & "trailer << /Size " & (objs.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & start & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(CStr(Ziel), Encoding.GetEncoding(28591).GetBytes(sb.ToString))
        End Sub
    End Module

    Namespace Word

        Public Enum WdExportFormat
            wdExportFormatPDF = 17
            wdExportFormatXPS = 18
        End Enum

        Public Class Application
            Public ReadOnly Property Documents As New Documents
            ''' <summary>
            ''' Quit and Close do nothing here, while the real objects end the Office application or
            ''' close the document.
            ''' </summary>
            Public Sub Quit()
            End Sub
        End Class

        Public Class Documents
            ''' <summary>
            ''' Every optional argument is ignored, passwords included; Word uses PasswordDocument
            ''' to open a protected file.
            ''' </summary>
            Public Function Open(ByVal FileName As Object, Optional ByVal ConfirmConversions As Object = Nothing,
                                 Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal AddToRecentFiles As Object = Nothing,
                                 Optional ByVal PasswordDocument As Object = Nothing, Optional ByVal PasswordTemplate As Object = Nothing,
                                 Optional ByVal Revert As Object = Nothing, Optional ByVal WritePasswordDocument As Object = Nothing,
                                 Optional ByVal WritePasswordTemplate As Object = Nothing, Optional ByVal Format As Object = Nothing,
                                 Optional ByVal Encoding As Object = Nothing, Optional ByVal Visible As Object = Nothing) As Document
                Return New Document(OfficeFile.Lesen(FileName))
            End Function
        End Class

        Public Class Document
            Private ReadOnly Quelle As String
            Friend Sub New(ByVal Quelle As String)
                Me.Quelle = Quelle
            End Sub
            ''' <summary>
            ''' ExportFormat is ignored, so wdExportFormatXPS also yields a PDF, and the page only
            ''' names the source file instead of rendering its content.
            ''' </summary>
            Public Sub ExportAsFixedFormat(ByVal OutputFileName As Object, ByVal ExportFormat As WdExportFormat,
                                           Optional ByVal OpenAfterExport As Object = Nothing, Optional ByVal OptimizeFor As Object = Nothing,
                                           Optional ByVal Range As Object = Nothing, Optional ByVal From As Object = Nothing,
                                           Optional ByVal [To] As Object = Nothing, Optional ByVal Item As Object = Nothing,
                                           Optional ByVal IncludeDocProps As Object = Nothing, Optional ByVal KeepIRM As Object = Nothing,
                                           Optional ByVal CreateBookmarks As Object = Nothing, Optional ByVal DocStructureTags As Object = Nothing,
                                           Optional ByVal BitmapMissingFonts As Object = Nothing, Optional ByVal UseISO19005_1 As Object = Nothing)
                OfficeFile.PdfSchreiben(OutputFileName, Quelle)
            End Sub
            Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            End Sub
        End Class

    End Namespace

    Namespace Excel

        Public Enum XlFixedFormatType
            xlTypePDF = 0
            xlTypeXPS = 1
        End Enum

        Public Enum XlFixedFormatQuality
            xlQualityStandard = 0
            xlQualityMinimum = 1
        End Enum

        <System.Runtime.InteropServices.ProgId("Excel.Application")>
        Public Class Application
            Public ReadOnly Property Workbooks As New Workbooks
            Public Sub Quit()
            End Sub
        End Class

        Public Class Workbooks
            Public Function Open(ByVal Filename As Object, Optional ByVal UpdateLinks As Object = Nothing,
                                 Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Format As Object = Nothing,
                                 Optional ByVal Password As Object = Nothing) As Workbook
                Return New Workbook(OfficeFile.Lesen(Filename))
            End Function
        End Class

        Public Class Workbook
            Private ReadOnly Quelle As String
            Friend Sub New(ByVal Quelle As String)
                Me.Quelle = Quelle
            End Sub
            ''' <summary>
            ''' Type and Quality are ignored, so xlTypeXPS also writes a PDF file.
            ''' </summary>
            Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, Optional ByVal Filename As Object = Nothing,
                                           Optional ByVal Quality As Object = Nothing)
                OfficeFile.PdfSchreiben(Filename, Quelle)
            End Sub
            Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            End Sub
        End Class

    End Namespace

End Namespace
