' Stand-in for shlwapi.dll's StrCmpLogicalW (the "natural" file name order of Windows Explorer), in managed code.
Namespace Win32.ShlWApi

    ''' <summary> The string calls of shlwapi. </summary>
    Friend NotInheritable Class UnsafeNativeMethods

        Private Sub New()
        End Sub

        ''' <summary> Compares two strings ignoring case, with runs of digits compared as numbers: "file2" comes before "file10". </summary>
        Friend Shared Function StrCmpLogicalW(psz1 As String, psz2 As String) As Integer
            If psz1 Is Nothing OrElse psz2 Is Nothing Then Return If(psz1 Is Nothing, If(psz2 Is Nothing, 0, -1), 1)
            Dim i = 0, j = 0

            While i < psz1.Length AndAlso j < psz2.Length
                If IsDigit(psz1(i)) AndAlso IsDigit(psz2(j)) Then
                    Dim startI = i, startJ = j
                    While i < psz1.Length AndAlso IsDigit(psz1(i)) : i += 1 : End While
                    While j < psz2.Length AndAlso IsDigit(psz2(j)) : j += 1 : End While
                    Dim a = psz1.Substring(startI, i - startI).TrimStart("0"c)
                    Dim b = psz2.Substring(startJ, j - startJ).TrimStart("0"c)
                    ' Without leading zeros, the longer run is the larger number; equal lengths compare digit by digit.
                    If a.Length <> b.Length Then Return If(a.Length < b.Length, -1, 1)
                    Dim result = String.CompareOrdinal(a, b)
                    If result <> 0 Then Return Math.Sign(result)
                Else
                    Dim result = String.Compare(psz1(i).ToString(), psz2(j).ToString(), StringComparison.CurrentCultureIgnoreCase)
                    If result <> 0 Then Return Math.Sign(result)
                    i += 1 : j += 1
                End If
            End While

            Return (psz1.Length - i).CompareTo(psz2.Length - j)
        End Function

        Private Shared Function IsDigit(c As Char) As Boolean
            Return c >= "0"c AndAlso c <= "9"c
        End Function

    End Class

End Namespace
