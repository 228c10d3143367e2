' Writes the tweets currently shown by the main list's filter to a comma- or tab-separated file.
' Each row holds the id, text and timestamp, each followed by the delimiter, so rows end with a
' trailing delimiter. The whole file is built in memory first. Then it is written in one go, and a
' write failure returns False and shows a message unless quiet is set.
Imports System.IO
Imports System.Text

Namespace Twitter
    <System.Xml.Serialization.XmlType("TD.Twitter.Export")> Friend Class Export

        Friend Overloads Shared Function AsCsv(ByVal fileName As String, Optional quiet As Boolean = False) As Boolean
            Return SaveDelimitedToFile(fileName, ",", quiet)
        End Function

        Friend Overloads Shared Function AsTsv(ByVal fileName As String, Optional quiet As Boolean = False) As Boolean
            Return SaveDelimitedToFile(fileName, vbTab, quiet)
        End Function

        Private Overloads Shared Function SaveDelimitedToFile(ByVal fileName As String, ByVal delimiter As String, Optional quiet As Boolean = False) As Boolean
            Dim content As New StringBuilder(10240)
            Dim count As Integer = 0
            ' FilteredObjects yields only the rows that pass the list's current filter, in list
            ' order.
            For Each t As Types.Tweet In Common.Forms.Main.lvwTweets.FilteredObjects
                content.Append(t.TweetId)
                content.Append(delimiter)
                ' Text containing the delimiter, a double quote or a line break is wrapped in double
                ' quotes, with embedded quotes doubled, so it stays one field.
                If t.Text.Contains(delimiter) OrElse t.Text.Contains("""") OrElse t.Text.Contains(vbCr) OrElse t.Text.Contains(vbLf) Then
                    ' Example: He said "hi" is written as "He said ""hi""" inside the quotes.
                    content.Append(Chr(34) & t.Text.Replace("""", """""") & Chr(34))
                Else
                    content.Append(t.Text)
                End If
                content.Append(delimiter)
                ' The timestamp is written unquoted with its default ToString formatting.
                content.Append(t.TimeStamp.ToString)
                content.Append(delimiter)
                content.AppendLine()
                count += 1
            Next
            Try
                ' File.CreateText overwrites an existing file and writes UTF-8 text.
                Using writer As TextWriter = File.CreateText(fileName)
                    writer.Write(content.ToString)
                    writer.Flush()
                End Using
            Catch ex As Exception
                If Not quiet Then Startup.App.Message($"There was an error exporting to the specified file.{vbNewLine}{vbNewLine}    Error: {ex.Message}", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Return False
            End Try
            Return True
        End Function

    End Class
End Namespace
