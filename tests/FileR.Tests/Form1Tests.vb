Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives the real Form1 through its own buttons, lists and dialogs, on folders that each test
''' makes itself. Creation times are set through the last write time, which Mono reads as the
''' creation time when it lies in the past.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private root As String = Path.Combine(Path.GetTempPath(), "filer-" & Guid.NewGuid().ToString("N"))
    Private form As New Form1

    ' Created in this order, which differs from the names' alphabetical order. The first two lie in
    ' the same hour, and the second has the lower seconds, so only the minutes order them.
    Private files(,) As Object = {
        {"zeta.jpg", New DateTime(2024, 3, 5, 9, 7, 4, 21)},
        {"alpha.txt", New DateTime(2024, 3, 5, 9, 15, 2, 450)},
        {"mid.png", New DateTime(2024, 3, 5, 14, 59, 9, 7)},
        {"noext", New DateTime(2024, 3, 6, 8, 30, 52, 600)}}

    Public Sub New()
        Directory.CreateDirectory(root)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(root, True)
    End Sub

    Private Function MakeFolder(ByVal name As String) As String
        Dim folder As String = Path.Combine(root, name)
        Directory.CreateDirectory(folder)
        For i As Integer = 0 To files.GetLength(0) - 1
            Dim file As String = Path.Combine(folder, files(i, 0))
            IO.File.WriteAllText(file, "content of " & files(i, 0))
            IO.File.SetLastWriteTime(file, files(i, 1))
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Presses the button, and answers each dialog that it opens with OK or Cancel. Returns the
    ''' text of each message box shown.
    ''' </summary>
    Private Function Press(ByVal button As Button, ByVal accept As Boolean) As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                If dialog Is form Then Return
                Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text IsNot Nothing Then messages.Add(text.GetValue(dialog))
                If accept Then
                    dialog.AcceptButton.PerformClick()
                Else
                    dialog.CancelButton.PerformClick()
                End If
            End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        Return messages
    End Function

    Private Sub ListFolder(ByVal folder As String)
        form.FolderBrowserDialog1.SelectedPath = folder
        Press(form.Button1, True)
    End Sub

    ' A user's click: the entry is selected, then Click is raised.
    Private Sub ClickEntry(ByVal list As ListBox, ByVal index As Integer)
        list.SelectedIndex = index
        Raise(list, "OnClick")
    End Sub

    Private Sub Raise(ByVal list As ListBox, ByVal method As String)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ListingShowsDateNamesBesideOriginalsInCreationOrder()
        Dim folder As String = MakeFolder("source")

        'cancel lists nothing
        form.FolderBrowserDialog1.SelectedPath = folder
        Press(form.Button1, False)
        Assert.Empty(form.ListBox1.Items)
        Assert.False(form.Button2.Enabled)

        ListFolder(folder)

        Assert.Equal({"2024-03-05-09-07-04-021.jpg", "2024-03-05-09-15-02-450.txt", "2024-03-05-14-59-09-007.png", "2024-03-06-08-30-52-600"}, form.ListBox1.Items.Cast(Of String)())
        Assert.Equal({"zeta.jpg", "alpha.txt", "mid.png", "noext"}, form.ListBox2.Items.Cast(Of String)())
        Assert.Equal("4 files found.", form.Label4.Text)
        Assert.True(form.Button2.Enabled)
    End Sub

    <Fact>
    Public Sub CopyWritesDateCounterNamesAndStopsOnAnExistingName()
        Dim folder As String = MakeFolder("source")
        Dim destination As String = Path.Combine(root, "copies")
        Directory.CreateDirectory(destination)
        ListFolder(folder)
        form.FolderBrowserDialog2.SelectedPath = destination

        'cancel copies nothing
        Assert.Empty(Press(form.Button2, False))
        Assert.Empty(Directory.GetFiles(destination))

        Dim messages As List(Of String) = Press(form.Button2, True)

        Assert.Equal("Successfully renamed 4 files, to date created order." & Chr(13) & "Files were saved to: " & destination, Assert.Single(messages))
        Dim expected() As String = {"2024-03-05-09-07-04-021-0001.jpg", "2024-03-05-09-15-02-450-0002.txt", "2024-03-05-14-59-09-007-0003.png", "2024-03-06-08-30-52-600-0004"}
        Assert.Equal(expected, Directory.GetFiles(destination).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
        For i As Integer = 0 To expected.Length - 1
            Assert.Equal("content of " & files(i, 0), IO.File.ReadAllText(Path.Combine(destination, expected(i))))
        Next

        'the first name already exists, so the run stops there
        messages = Press(form.Button2, True)

        Assert.StartsWith(expected(0) & "......0001...System.IO.IOException", Assert.Single(messages))
        Assert.Equal(expected.Length, Directory.GetFiles(destination).Length)
    End Sub

    <Fact>
    Public Sub ClickingAnEntrySelectsTheSameIndexInTheOtherList()
        'double-clicking before anything is listed opens nothing
        Raise(form.ListBox1, "OnDoubleClick")
        Raise(form.ListBox2, "OnDoubleClick")

        ListFolder(MakeFolder("source"))

        ClickEntry(form.ListBox1, 2)

        Assert.Equal(2, form.ListBox2.SelectedIndex)
        Assert.Equal("File 3 of 4", form.Label5.Text)

        ClickEntry(form.ListBox2, 1)

        Assert.Equal(1, form.ListBox1.SelectedIndex)
        Assert.Equal("File 2 of 4", form.Label5.Text)
    End Sub

End Class
