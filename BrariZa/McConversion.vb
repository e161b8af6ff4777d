' Converts a Word document to another file through Word automation. The public method passes a
' fixed format code to a shared helper, which starts Word by late binding, opens the source,
' exports it to the target path and shuts Word down in a Finally block. It returns True only when
' the export call completes; exceptions reach the caller after cleanup.
Imports System.IO

Public NotInheritable Class McConversion

#Region "Word"
    Public Function ConvertWordToPdf(wordDocumentFilePath As String, pdfFilePath As String) As Boolean
        Return PerformConversion(wordDocumentFilePath, pdfFilePath, 17)
    End Function

    Private Shared Function PerformConversion(sourceDocPath As String, targetFilePath As String, targetFormat As Integer) As Boolean
        ' Checked before Word is started, so a missing source never launches a Word process.
        If Not File.Exists(sourceDocPath) Then Throw New Exception("The specified source document does not exist.")

        Dim wordApplication = New Object()
        ' This is a late-bound COM object, so every member call below is resolved at run time.
        wordApplication = CreateObject("Word.application")
        Dim wordDocument As Object = Nothing
        Dim formatConverted = False
        Dim sourceDoc As Object = sourceDocPath
        Dim oMissing As Object = Type.Missing
        'Extras
        Dim ExportFormat As Integer = 1
        Dim exportRange As Integer = 0
        Dim startPage As Integer = 999
        Dim endPage As Integer = 0
        Dim includeDocProps As Boolean = True
        Dim keepIRM As Boolean = True
        Dim createBookmarks As Integer = 2
        Dim docStructTags As Boolean = True
        Dim bitmapMissingFonts As Boolean = True
        Dim useISO19005_1 As Boolean = False

        Try
            '//Perform the conversion.
            wordDocument = wordApplication.Documents.Open(sourceDoc, oMissing, oMissing, oMissing, oMissing, oMissing,
                                                          oMissing, oMissing, oMissing, oMissing, oMissing, oMissing,
                                                          oMissing, oMissing, oMissing, oMissing)
            ' If Open yields Nothing, nothing is exported and the method returns False.
            If wordDocument IsNot Nothing Then
                wordDocument.ExportAsFixedFormat(targetFilePath, targetFormat, False, ExportFormat,
                                                 exportRange, , startPage, endPage, includeDocProps, keepIRM, createBookmarks,
                                                 docStructTags, bitmapMissingFonts, useISO19005_1, oMissing)

                formatConverted = True
            End If
        Catch e As Exception
            Throw e
        Finally
            '//Clean up.
            If wordDocument IsNot Nothing Then
                ' The document is closed before Word quits, since it belongs to that application
                ' instance.
                wordDocument.Close()
                wordDocument = Nothing
            End If

            If wordApplication IsNot Nothing Then
                wordApplication.Quit(Nothing, Nothing, Nothing)
                wordApplication = Nothing
            End If

            ' Two collect-and-wait passes let wrappers freed by finalizers in the first pass be
            ' collected in the second, which releases their COM references.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

        Return formatConverted
    End Function

#End Region
End Class
