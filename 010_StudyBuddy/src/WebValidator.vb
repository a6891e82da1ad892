' Checks whether a web address answers with a 2xx HTTP status and caches the outcome per address
' in shared tables. IsValidAddress normalizes the address, then answers from the valid or invalid
' table if it has seen the address before. Otherwise it makes up to two requests, retrying only
' after a timeout, and records the result. Failures are logged and give False.
Imports System.IO
Imports System.Threading
Imports System.Xml.Serialization


Public Class WebValidator

    Private Shared valid As New Hashtable
    Private Shared invalid As New Hashtable

    Public Shared Function IsValidAddress(ByVal url As String) As Boolean
        Dim r As Boolean = False
        Dim req As System.Net.HttpWebRequest
        Dim s As String = url.Trim.ToLower

        Try
            If Not (s.StartsWith("http://") Or s.StartsWith("https://")) Then
                s = "http://" & s
            End If

            r = valid.Contains(s)

            If Not r AndAlso Not invalid.Contains(s) Then
                Dim retry As Boolean
                Dim intCount As Integer = 0

                retry = True

                While retry And intCount < 2
                    Try
                        req = System.Net.HttpWebRequest.Create(s)
                        req.Timeout = 30000
                        Dim resp As System.Net.HttpWebResponse = req.GetResponse
                        retry = False
                        Dim a As Integer = resp.StatusCode
                        Dim c As String = a.ToString()

                        ' A 200, or any status whose number starts with 2 such as 204, counts as
                        ' valid.
                        r = (a = 200) Or c.Substring(0, 1) = "2"
                        resp.Close()
                    Catch ex As System.Net.WebException
                        ErrorHandler.LogError(String.Format("Error '{0}' getting {1}.", ex.Message, s), "Error")
                        r = False
                        ' Only a timeout leads to a second attempt, and once intCount reaches 2
                        ' the loop ends regardless.
                        retry = (ex.Status = System.Net.WebExceptionStatus.Timeout) 'try again in case get timed out
                        intCount = intCount + 1 'try one more time
                    End Try
                End While

                If r Then
                    valid.Add(s, s)
                Else
                    invalid.Add(s, s)
                End If
            End If

        Catch ex As Exception
            ErrorHandler.LogError(ex, "Error")
            r = False
        End Try

        Return r
    End Function
End Class
