Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.VisualBasic.FileIO

Public Class Form1
    ''' <summary>
    ''' Address of the archive that btnStart_Click downloads into the chosen folder.
    ''' </summary>
    Dim poolUrl = "http://www.pool.com/Downloads/PoolDeletingDomainsList.zip"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Start stays disabled until a folder is picked, and the picked path in txtDir.Text is read
    ''' again by the download, the worker and the cleanup.
    ''' </summary>
    Private Sub btnSetDir_Click(sender As Object, e As EventArgs) Handles btnSetDir.Click
        Dim fldStatus As DialogResult
        fldStatus = fldBrowser.ShowDialog()
        If fldStatus = System.Windows.Forms.DialogResult.OK Then
            txtDir.Text = fldBrowser.SelectedPath
            btnStart.Enabled = True
        End If
    End Sub

    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
        frmAbout.Show()
    End Sub

    ''' <summary>
    ''' Disabling start and folder selection keeps txtDir.Text fixed while the download and the
    ''' worker read it; bgWorker_RunWorkerCompleted turns them back on.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        btnStart.Enabled = False
        btnSetDir.Enabled = False
        btnCancel.Visible = True

        Dim downloadPath As String
        ' The worker extracts from this same file name and the completion handler deletes it, so
        ' all three places must use the same name.
        downloadPath = txtDir.Text & "\PoolDeleteingDomains.zip"

        Dim downloadClient As New WebClient
        AddHandler downloadClient.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler downloadClient.DownloadFileCompleted, AddressOf client_DownloadCompleted
        ' Returns at once; progress and completion arrive later through the two handlers added
        ' above.
        downloadClient.DownloadFileAsync(New Uri(poolUrl), downloadPath)
        tsStatus.Text = "Downloading"

    End Sub

    ''' <summary>
    ''' Example: 512000 of 2048000 bytes gives 25, so the bar shows 25; when the size is not
    ''' reported, totalBytes is not positive and the bar is left as it is.
    ''' </summary>
    Private Sub client_ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Dim bytesIn As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive
        Dim percentage As Double = bytesIn / totalBytes * 100
        If totalBytes > 0 Then tsProgress.Value = CInt(Math.Truncate(percentage))

    End Sub

    ''' <summary>
    ''' On success the background worker takes over; on failure the completion handler is called
    ''' directly with the error, so the same reset and cleanup run without starting the worker.
    ''' </summary>
    Private Sub client_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        If e.Error Is Nothing Then
            bgWorker.RunWorkerAsync()
        Else
            bgWorker_RunWorkerCompleted(bgWorker, New System.ComponentModel.RunWorkerCompletedEventArgs(Nothing, e.Error, e.Cancelled))
        End If

    End Sub


    ''' <summary>
    ''' Runs off the UI thread, so every control read or write below goes through Me.Invoke.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Me.Invoke(Sub()
                      tsStatus.Text = "Download Complete"
                      tsProgress.Value = 0
                  End Sub)
        Dim outDir As String = Me.Invoke(Function() txtDir.Text)
        Dim zipExtractor As New FastZip
        zipExtractor.ExtractZip(outDir & "\PoolDeleteingDomains.zip", outDir, "")
        ' The whole list is read once only to count lines for the progress maximum, then read
        ' again row by row by the parser.
        Dim lineCount As Integer = File.ReadAllLines(outDir & "\PoolDeletingDomainsList.txt").Length
        Me.Invoke(Sub() tsProgress.Maximum = lineCount)

        Dim outFilePath As String
        Dim outFile As System.IO.StreamWriter

        Dim xmlHeader As String
        Dim xmlFooter As String
        If rdoXML.Checked Then
            xmlHeader = "<?xml version=""1.0"" standalone=""yes""?>" + System.Environment.NewLine + "<domainList>"
            xmlFooter = "</domainList>"

        End If

        ' Field 0 of each row is the full domain name and field 1 its expiry date text.
        Using MyReader As New TextFieldParser(outDir & "\PoolDeletingDomainsList.txt")
            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            'Loop through all fields in the file.
            'Corrupt lines are skipped and parsing continues.
            Dim csvString, xmlString As String
            Dim currentDomainName, currentDomainTLD, fileName, expireDateString As String
            Dim dotPosition, currentCharCount As Integer
            While Not MyReader.EndOfData
                ' Cancellation is checked before each row; setting e.Cancel makes
                ' RunWorkerCompleted report Cancelled.
                If bgWorker.CancellationPending = True Then
                    e.Cancel = True
                    Exit While
                Else
                    ' Malformed rows and rows whose first field has no dot are swallowed here, and
                    ' the loop goes on with the next row.
                    Try
                        'build a fileWriter using a stream based on Current Output Type and Domain Name
                        currentRow = MyReader.ReadFields()
                        ' InStr is 1-based: for "abc.com" it returns 4, giving name "abc" and TLD
                        ' "com"; the split is at the first dot, so "abc.co.uk" gives TLD "co.uk",
                        ' and with no dot Substring(0, -1) throws ArgumentOutOfRangeException.
                        dotPosition = InStr(currentRow(0), ".")
                        currentDomainName = currentRow(0).Substring(0, dotPosition - 1)
                        currentDomainTLD = currentRow(0).Substring(dotPosition)
                        currentCharCount = currentDomainName.Length
                        expireDateString = Replace(currentRow(1), " 12:00:00 AM", "")
                        ' Names of five characters or fewer are grouped by length as well, e.g.
                        ' "abc" under "com" starts "3_chars-com-", while longer names are grouped
                        ' only by TLD and date, with slashes in the date turned into dashes.
                        If currentCharCount <= 5 Then
                            fileName = currentCharCount.ToString & "_chars-" & currentDomainTLD & "-" & Replace(expireDateString, "/", "-")
                        Else
                            fileName = currentDomainTLD & "-" & Replace(expireDateString, "/", "-")
                        End If
                        ' With no format option checked, the file gets no extension.
                        If rdoCSV.Checked = True Then
                            fileName = fileName & ".csv"
                        ElseIf rdoXML.Checked = True Then
                            fileName = fileName & ".xml"
                        ElseIf rdoJSON.Checked = True Then
                            fileName = fileName & ".json"
                        End If

                        csvString = currentDomainName & "," & currentDomainTLD & "," & currentCharCount & "," & expireDateString

                        xmlString = "<domain><name>" & currentDomainName & "</name><tld>" & currentDomainTLD & "</tld><charCount>" & currentCharCount.ToString & "</charCount><expireDate>" & expireDateString & "</expireDate></domain>"

                        outFilePath = outDir & "\" & fileName
                        ' The file name is built from text in the downloaded list, so a row whose
                        ' path would resolve outside the output folder is skipped without writing.
                        If IsInsideFolder(outDir, outFilePath) Then
                            ' The first row of a group creates the file; each row then opens it,
                            ' appends one line and closes it, so no handle is held between rows.
                            If Not System.IO.File.Exists(outFilePath) Then
                                outFile = System.IO.File.CreateText(outFilePath)
                                outFile.Close()
                            End If

                            outFile = System.IO.File.AppendText(outDir & "\" & fileName)
                            outFile.WriteLine(csvString)
                            outFile.Close()
                        End If
                        Me.Invoke(Sub()
                                      tsStatus.Text = MyReader.LineNumber & " of " & lineCount.ToString & " Domains"


                                      ' LineNumber is -1 once the parser has passed the last line,
                                      ' so the bar is filled and the total shown.
                                      If MyReader.LineNumber = -1 Then
                                          tsProgress.Value = tsProgress.Maximum
                                          tsStatus.Text = tsProgress.Maximum.ToString & " Domains Processed"
                                      Else
                                          tsProgress.Value = CType(MyReader.LineNumber, Integer)
                                      End If

                                      StatusStrip1.Update()
                                  End Sub)

                    Catch ex As MalformedLineException
                    Catch ex As ArgumentOutOfRangeException
                    End Try
                End If

            End While
        End Using

    End Sub

    ''' <summary>
    ''' Reached both after the worker ends and straight from client_DownloadCompleted on a failed
    ''' download; it deletes only the archive and the extracted list, leaving the grouped output
    ''' files.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted

        If e.Cancelled = True Then
            tsStatus.Text = "Canceled By User"
        End If

        If e.Error IsNot Nothing Then
            MsgBox("error!" & vbCrLf & e.Error.Message)
        End If

        btnCancel.Visible = False
        btnSetDir.Enabled = True
        btnStart.Enabled = True

        If File.Exists(txtDir.Text & "\PoolDeleteingDomains.zip") Then
            File.Delete(txtDir.Text & "\PoolDeleteingDomains.zip")
        End If

        If File.Exists(txtDir.Text & "\PoolDeletingDomainsList.txt") Then
            File.Delete(txtDir.Text & "\PoolDeletingDomainsList.txt")
        End If


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Only raises a request; the worker stops at its next per-row check.
        bgWorker.CancelAsync()

    End Sub

    ''' <summary>
    ''' Example: base "C:\out" becomes "C:\out\", and "C:\out\..\x.csv" resolves to "C:\x.csv",
    ''' which fails; the trailing separator keeps "C:\out2" from matching, case is ignored, and an
    ''' empty base means the root.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal candidate As String) As Boolean
        Dim basePath As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseDir), Path.DirectorySeparatorChar.ToString(), baseDir)).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullPath As String = Path.GetFullPath(candidate)
        Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
