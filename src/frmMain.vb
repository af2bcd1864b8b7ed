' Downloads a batch of files listed in two multi-line text boxes. Line n of the URL box is fetched
' with a WebClient and saved under line n of the name box. The Grab handler first counts the URL
' lines, then downloads them in order, showing progress in a status label. Each failure is
' appended to error_log.txt with its index and message, and the loop resumes at the next index
' inside the enclosing catch. Four failures can be absorbed this way, and a fifth ends the run
' with a message. Clear empties both lists.
Imports System.IO
Imports System.Net

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point: runs the form's message loop until the form closes.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Private Sub btnGrab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrab.Click

        ' Both lists must be non-empty, otherwise the click does nothing.
        If txtNameList.Text = "" Then

        Else
            If txtUrlList.Text = "" Then

            Else



                Dim i As Integer
                Dim iTotal As Integer
                Dim oWeb As New Net.WebClient


                Try 'loop to see how many files we are trying to get
                    i = 0
                    Do
                        txtUrlList.Lines.GetValue(i)
                        i = i + 1
                    Loop
                Catch exp As Exception
                    ' GetValue throws once i passes the last line. With three URL lines, index 3
                    ' fails, leaving i = 3 and iTotal = 2, the last valid index.
                    iTotal = i - 1
                End Try


                Try

                    lblStatus.Text = "Downloading..."

                    Try

                        Try

                            Try


                                Try


                                    ' After counting, i is iTotal + 1, so the Else branch with the
                                    ' download loop runs.
                                    If i = iTotal Then

                                    Else
                                        i = 0

                                        ' Name line i is the target path for URL line i, resolved
                                        ' against the current directory. If there is no name line
                                        ' i, GetValue throws and the general handler below takes
                                        ' it.
                                        For i = 0 To iTotal
                                            lblStatus.Text = "Downloading " & txtNameList.Lines.GetValue(i) & " from " & txtUrlList.Lines.GetValue(i)
                                            ' DownloadFile blocks the UI thread, so the label is
                                            ' repainted explicitly to show the current item.
                                            lblStatus.Refresh()
                                            oWeb.DownloadFile(txtUrlList.Lines.GetValue(i), txtNameList.Lines.GetValue(i))
                                        Next

                                    End If

                                Catch exp As Net.WebException
                                    ' Logs the failing index, then resumes at the next one. An
                                    ' error inside this resumed loop escapes to the next enclosing
                                    ' Try, so each nesting level absorbs one more failure.
                                    Dim fsLogFile As New System.IO.StreamWriter("error_log.txt", True)
                                    fsLogFile.WriteLine(i & " " & exp.Message)
                                    fsLogFile.Close()
                                    ' If the last index failed, there is nothing left to fetch.
                                    If i = iTotal Then

                                    Else
                                        i = i + 1
                                        For i = i To iTotal
                                            lblStatus.Text = "Downloading " & txtNameList.Lines.GetValue(i) & " from " & txtUrlList.Lines.GetValue(i)
                                            lblStatus.Refresh()
                                            oWeb.DownloadFile(txtUrlList.Lines.GetValue(i), txtNameList.Lines.GetValue(i))

                                        Next
                                    End If
                                Catch exp As Exception
                                    Dim fsLogFile As New System.IO.StreamWriter("error_log.txt", True)
                                    fsLogFile.WriteLine(i & " " & exp.Message)
                                    fsLogFile.Close()
                                    If i = iTotal Then

                                    Else
                                        i = i + 1
                                        For i = i To iTotal
                                            lblStatus.Text = "Downloading " & txtNameList.Lines.GetValue(i) & " from " & txtUrlList.Lines.GetValue(i)
                                            lblStatus.Refresh()
                                            oWeb.DownloadFile(txtUrlList.Lines.GetValue(i), txtNameList.Lines.GetValue(i))

                                        Next
                                    End If
                                End Try

                            Catch exp As Exception
                                ' Second failure, handled with the same log-and-resume step one
                                ' level out.
                                Dim fsLogFile As New System.IO.StreamWriter("error_log.txt", True)
                                fsLogFile.WriteLine(i & " " & exp.Message)
                                fsLogFile.Close()
                                If i = iTotal Then

                                Else
                                    i = i + 1
                                    For i = i To iTotal
                                        lblStatus.Text = "Downloading " & txtNameList.Lines.GetValue(i) & " from " & txtUrlList.Lines.GetValue(i)
                                        lblStatus.Refresh()
                                        oWeb.DownloadFile(txtUrlList.Lines.GetValue(i), txtNameList.Lines.GetValue(i))

                                    Next
                                End If
                            End Try

                        Catch exp As Exception
                            ' Third failure.
                            Dim fsLogFile As New System.IO.StreamWriter("error_log.txt", True)
                            fsLogFile.WriteLine(i & " " & exp.Message)
                            fsLogFile.Close()
                            If i = iTotal Then

                            Else
                                i = i + 1
                                For i = i To iTotal
                                    lblStatus.Text = "Downloading " & txtNameList.Lines.GetValue(i) & " from " & txtUrlList.Lines.GetValue(i)
                                    lblStatus.Refresh()
                                    oWeb.DownloadFile(txtUrlList.Lines.GetValue(i), txtNameList.Lines.GetValue(i))

                                Next
                            End If
                        End Try
                    Catch exp As Exception
                        ' Fourth failure. A fifth propagates to the outermost handler, which ends
                        ' the run.
                        Dim fsLogFile As New System.IO.StreamWriter("error_log.txt", True)
                        fsLogFile.WriteLine(i & " " & exp.Message)
                        fsLogFile.Close()
                        If i = iTotal Then

                        Else
                            i = i + 1
                            For i = i To iTotal
                                lblStatus.Text = "Downloading " & txtNameList.Lines.GetValue(i) & " from " & txtUrlList.Lines.GetValue(i)
                                lblStatus.Refresh()
                                oWeb.DownloadFile(txtUrlList.Lines.GetValue(i), txtNameList.Lines.GetValue(i))

                            Next
                        End If
                    End Try


                    ' After a finished loop, i is iTotal + 1, the number of URL lines, failed
                    ' items included. If the last item failed in a handler, i stays at iTotal.
                    MessageBox.Show("Download Completed! " & i & " files downloaded.")
                Catch exp As Exception
                    ' Reached when an error escapes every nested handler. Any items not yet
                    ' fetched are skipped.
                    MessageBox.Show("Too many errors. - Download Ended - ")
                End Try
                ' Reached on both paths through the outer Try, so the label is always reset.
                lblStatus.Text = "Ready"
            End If
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Only the two lists are cleared. error_log.txt keeps growing across runs.
        Me.txtNameList.Clear()
        Me.txtUrlList.Clear()

    End Sub

End Class
