Imports Xunit
Imports FW.ExtensionMethods
Imports FW.IO

''' <summary> Tests of directory listing, and natural sorting. </summary>
Public Class IOTests

    ''' <summary> A new folder holding file1.txt, file2.txt, file10.txt and sub/inner.txt. </summary>
    Private Shared Function MakeFolder() As String
        ' The Guid in "N" form makes a unique folder name; each test deletes the folder in its
        ' Finally.
        Dim path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "fwio-" & Guid.NewGuid.ToString("N"))
        System.IO.Directory.CreateDirectory(System.IO.Path.Combine(path, "sub"))
        For Each name In {"file10.txt", "file2.txt", "file1.txt", "sub/inner.txt"}
            ' Each file holds "data of " plus its name, so sizes differ: file1.txt and file2.txt
            ' get 17 bytes, file10.txt 18, inner.txt 21.
            System.IO.File.WriteAllText(System.IO.Path.Combine(path, name), "data of " & name)
        Next
        Return path
    End Function

    <Fact>
    Public Sub GetFileCountAndGetFilesListTheFolder()
        Dim path = MakeFolder()
        Try
            ' With no options all four files count, the subfolder's included; the ".*" options
            ' with TopDirectoryOnly leave 3.
            Assert.Equal(4L, Directory.GetFileCount(path))
            Assert.Equal(3L, Directory.GetFileCount(path, New Directory.SearchOptions(".*", System.IO.SearchOption.TopDirectoryOnly)))

            Dim all = Directory.GetFiles(path)
            ' Sorted here with an ordinal comparer, so the check doesn't rest on GetFiles' own
            ' order; ordinally "file10" comes before "file2".
            Assert.Equal({"file1.txt", "file10.txt", "file2.txt", "inner.txt"}, all.Items.Select(Function(i) i.FileName).OrderBy(Function(n) n, StringComparer.Ordinal))
            Dim inner = all.GetItemByFilename("inner.txt")
            Assert.Equal(System.IO.Path.Combine(path, "sub", "inner.txt"), inner.PathAndFilename)
            ' "data of " (8 bytes) plus "sub/inner.txt" (13 bytes), all ASCII, gives 21.
            Assert.Equal(CLng("data of sub/inner.txt".Length), inner.FileSize)
            Assert.True(inner.IsFile)
            Assert.Equal(Date.Today, inner.LastWriteTime.Date)

            ' "file1" matches both file1.txt and file10.txt.
            Assert.Equal(2, Directory.GetFiles(path, "file1", System.IO.SearchOption.AllDirectories).Items.Count)
        Finally
            System.IO.Directory.Delete(path, True)
        End Try
    End Sub

    <Fact>
    Public Sub NaturalSortPutsFile2BeforeFile10_SizeSortPutsTheLargestLast()
        Dim path = MakeFolder()
        Try
            Dim files = Directory.GetFiles(path, System.IO.SearchOption.TopDirectoryOnly)
            ' The natural sort compares digit runs as numbers, so 2 comes before 10.
            files.Sort(Directory.FileItems.SortMode.FileNameNatural)
            Assert.Equal({"file1.txt", "file2.txt", "file10.txt"}, files.Items.Select(Function(i) i.FileName))
            ' The True argument reverses the order, putting file10.txt first.
            files.Sort(Directory.FileItems.SortMode.FileNameNatural, True)
            Assert.Equal("file10.txt", files.Items(0).FileName)
            ' At 18 bytes file10.txt is one byte larger than the others, so it ends the size
            ' order.
            files.Sort(Directory.FileItems.SortMode.FileSize)
            Assert.Equal("file10.txt", files.Items.Last().FileName)
        Finally
            System.IO.Directory.Delete(path, True)
        End Try
    End Sub

End Class
