' Stand-in for Outlook's automation object, a host program that cannot be had here. CreateObject
' finds it by its ProgId. It holds only the members emailForm calls; Send writes each mail as a
' readable .eml file into the folder outlook-outbox under the current folder.
<System.Runtime.InteropServices.ProgId("Outlook.Application")>
Public Class OutlookApplication
    Public Function CreateItem(ByVal itemType As Integer) As OutlookMailItem
        Return New OutlookMailItem
    End Function
End Class

Public Class OutlookMailItem
    Public Property [To] As String
    Public Property CC As String
    Public Property Subject As String
    Public Property HTMLBody As String
    Public Property ReadReceiptRequested As Boolean
    Public ReadOnly Property Attachments As New List(Of String)

    Public Sub Send()
        IO.Directory.CreateDirectory("outlook-outbox")
        Dim name As String = IO.Path.Combine("outlook-outbox", "mail-" & Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".eml")
        IO.File.WriteAllText(name, "To: " & [To] & vbCrLf & "CC: " & CC & vbCrLf & "Subject: " & Subject & vbCrLf _
                             & "X-Read-Receipt: " & ReadReceiptRequested & vbCrLf & "X-Attachments: " & Join(Attachments.ToArray, "; ") & vbCrLf _
                             & "Content-Type: text/html; charset=utf-8" & vbCrLf & vbCrLf & HTMLBody & vbCrLf)
    End Sub
End Class
