' Stand-in for Outlook's interop types (no COM and no Outlook here): just the members that
' buildEmail calls. Display shows the composed mail by writing it to standard output.
Namespace Microsoft.Office.Interop.Outlook
    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlBodyFormat
        olFormatPlain = 1
        olFormatHTML = 2
    End Enum

    Public Class Application
        Public Function CreateItem(ByVal itemType As OlItemType) As Object
            Return New MailItem()
        End Function
    End Class

    Public Class Recipients
        Public ReadOnly Names As New List(Of String)

        Public Sub Add(ByVal name As String)
            Names.Add(name)
        End Sub
    End Class

    Public Class MailItem
        Public ReadOnly Property Recipients As New Recipients()
        Public Property CC As String
        Public Property BCC As String
        Public Property Subject As String
        Public Property Body As String
        Public Property BodyFormat As OlBodyFormat

        Public Sub Display()
            Console.WriteLine("To: " & String.Join("; ", Recipients.Names))
            Console.WriteLine("CC: " & CC)
            Console.WriteLine("BCC: " & BCC)
            Console.WriteLine("Subject: " & Subject)
            Console.WriteLine(Body)
        End Sub
    End Class
End Namespace
