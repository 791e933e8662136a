' Lists the files of a chosen folder under names built from each file's creation time, and copies
' those files into a second folder under such names. Button1 puts the generated names, sorted as
' text, in ListBox1 and the real file names, sorted by infoComparer, in ListBox2, saves the folder
' path in dirstring and enables Button2. Button2 reads the folder picked in FolderBrowserDialog1
' again, sorts its files with infoComparer and copies each one to FolderBrowserDialog2's folder
' with a running number added. The click handlers keep both list boxes on the same index, and a
' double-click opens the real file at that index from dirstring, so nothing can be opened before
' Button1 fills the lists.
Imports System.IO

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private strFileSize As String = ""
    ''' <summary>
    ''' di is replaced on every button click, while dirstring is written only by Button1 and is the
    ''' folder both double-click handlers join to the listed names.
    ''' </summary>
    Dim di As IO.DirectoryInfo
    Dim dirstring As String
    Private fi As IO.FileInfo
    ''' <summary>
    ''' Reset at the start of each click, then counted up by Button2 after every copy that succeeds,
    ''' so the closing message gives the number of copies made.
    ''' </summary>
    Dim filecounter As Integer
    ''' <summary>
    ''' Written only inside Button1's loop, so an empty folder leaves the previous count in place
    ''' for the Label5 text.
    ''' </summary>
    Dim totalfilesfound As Integer
    ''' <summary>
    ''' These are form fields rather than locals, so Button2's Catch block can still report the last
    ''' name it built.
    ''' </summary>
    Dim tempstring As String
    Dim tempmonth As String
    Dim tempday As String
    Dim temphour As String
    Dim tempminute As String
    Dim tempsecond As String
    Dim tempmili As String
    Dim tempfilename As String
    Dim tempext As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then

                di = New IO.DirectoryInfo(FolderBrowserDialog1.SelectedPath)
                dirstring = FolderBrowserDialog1.SelectedPath

                filecounter = 0

                Dim diar1 As IO.FileInfo() = di.GetFiles("*.*")

                If di.Exists Then

                    Dim j As Integer
                    Dim month As String
                    Dim day As String
                    Dim hour As String
                    Dim minute As String
                    Dim second As String
                    Dim milisecond As String
                    Dim tempfile As String
                    Dim extension As String
                    Dim newfname As String
                    Dim nameparts() As String

                    'get info on all files
                    Dim dira As IO.FileInfo() = di.GetFiles()
                    Dim list As New ArrayList ' will store info on the file
                    Dim list2 As New ArrayList ' will store info on the file
                    ' One step per file. The loop adds one for each file, and the bar is set back
                    ' to zero once both lists are filled.
                    ProgressBar1.Maximum = dira.Length
                    ProgressBar1.Value = 0

                    'unique to each file
                    For j = 0 To dira.Length - 1
                        totalfilesfound = dira.Length

                        'check month
                        If dira(j).CreationTime.Month < 10 Then
                            month = "0" & dira(j).CreationTime.Month.ToString
                        Else
                            month = dira(j).CreationTime.Month.ToString
                        End If

                        ' check day
                        If dira(j).CreationTime.Day < 10 Then
                            day = "0" & dira(j).CreationTime.Day.ToString
                        Else
                            day = dira(j).CreationTime.Day.ToString
                        End If

                        'check hour
                        If dira(j).CreationTime.Hour < 10 Then
                            hour = "0" & dira(j).CreationTime.Hour.ToString
                        Else
                            hour = dira(j).CreationTime.Hour.ToString
                        End If

                        'check minute
                        If dira(j).CreationTime.Minute < 10 Then
                            minute = "0" & dira(j).CreationTime.Minute.ToString
                        Else
                            minute = dira(j).CreationTime.Minute.ToString
                        End If

                        'check second
                        If dira(j).CreationTime.Second < 10 Then
                            second = "0" & dira(j).CreationTime.Second.ToString
                        Else
                            second = dira(j).CreationTime.Second.ToString
                        End If

                        'check milisecond
                        If dira(j).CreationTime.Millisecond < 100 Then
                            If dira(j).CreationTime.Millisecond < 10 Then
                                milisecond = "00" & dira(j).CreationTime.Millisecond.ToString
                            Else
                                milisecond = "0" & dira(j).CreationTime.Millisecond.ToString
                            End If
                        Else
                            milisecond = dira(j).CreationTime.Millisecond.ToString
                        End If

                        'add everything together
                        nameparts = {dira(j).CreationTime.Year.ToString, "-", month, "-", day, "-", hour, "-", minute, "-", second, "-", milisecond}
                        ' The name holds year, month, day, hour, minute, second and millisecond.
                        newfname = (String.Concat(nameparts))

                        extension = dira(j).Extension

                        'check for file-types
                        If dira(j).Extension.Length > 1 Then
                            newfname = newfname & extension
                        End If

                        list.Add(newfname)
                        ProgressBar1.Value = ProgressBar1.Value + 1

                    Next

                    ' sort filenames into correct date order
                    list.Sort()

                    'update listbox with dates
                    ListBox1.DataSource = list


                    'sort list of files
                    Dim comparer = New infoComparer

                    ' The directory is read again, and the real names are ordered by infoComparer
                    ' rather than by the text sort used for ListBox1.
                    Dim dirc As IO.FileInfo() = di.GetFiles()
                    Array.Sort(dirc, comparer)

                    Dim i As Integer
                    For i = 0 To dirc.Length - 1
                        tempfile = dirc(i).Name
                        list2.Add(tempfile)
                    Next

                    ListBox2.DataSource = list2
                    Button2.Enabled = True
                    ' Counts every file returned by GetFiles, including those with no extension.
                    Label4.Text = dira.Length.ToString & " files found."

                    ProgressBar1.Value = 0

                End If

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim counter As String

        If FolderBrowserDialog2.ShowDialog = DialogResult.OK Then

                ' The source is the folder last picked in FolderBrowserDialog1.
                ' FolderBrowserDialog2 only supplies the destination folder.
                di = New IO.DirectoryInfo(FolderBrowserDialog1.SelectedPath)
                Dim diar1 As IO.FileInfo() = di.GetFiles("*.*")
                Dim because As String = ""
                Dim count As Integer = 0

                filecounter = 0

                If di.Exists Then

                Try

                    Dim comparer = New infoComparer
                    Dim f() As IO.FileInfo = di.GetFiles()
                    ' The running number given to each copy follows this sorted order, so the
                    ' first file in it gets 0001.
                    Array.Sort(f, comparer)

                    Dim increment As Integer
                    Dim list As New ArrayList
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = f.Length


                    For increment = 0 To f.Length - 1

                        If f(increment).CreationTime.Month < 10 Then
                            tempmonth = "0" & f(increment).CreationTime.Month.ToString
                        Else
                            tempmonth = f(increment).CreationTime.Month.ToString
                        End If

                        ' check day
                        If f(increment).CreationTime.Day < 10 Then
                            tempday = "0" & f(increment).CreationTime.Day.ToString
                        Else
                            tempday = f(increment).CreationTime.Day.ToString
                        End If

                        'check hour
                        If f(increment).CreationTime.Hour < 10 Then
                            temphour = "0" & f(increment).CreationTime.Hour.ToString
                        Else
                            temphour = f(increment).CreationTime.Hour.ToString
                        End If

                        'check minute
                        If f(increment).CreationTime.Minute < 10 Then
                            tempminute = "0" & f(increment).CreationTime.Minute.ToString
                        Else
                            tempminute = f(increment).CreationTime.Minute.ToString
                        End If

                        'check second
                        If f(increment).CreationTime.Second < 10 Then
                            tempsecond = "0" & f(increment).CreationTime.Second.ToString
                        Else
                            tempsecond = f(increment).CreationTime.Second.ToString
                        End If

                        'check milisecond
                        If f(increment).CreationTime.Millisecond < 100 Then
                            If f(increment).CreationTime.Millisecond < 10 Then
                                tempmili = "00" & f(increment).CreationTime.Millisecond.ToString
                            Else
                                tempmili = "0" & f(increment).CreationTime.Millisecond.ToString
                            End If
                        Else
                            tempmili = f(increment).CreationTime.Millisecond.ToString
                        End If

                        tempstring = (String.Concat(f(increment).CreationTime.Year.ToString, "-", tempmonth, "-", tempday, "-", temphour, "-", tempminute, "-", tempsecond, "-", tempmili))

                        ' count starts at 1 and goes up by one for every file. It also tells apart
                        ' files whose creation timestamps are identical.
                        count = count + 1
                        counter = count.ToString

                        ' The number is padded to four digits: 7 becomes "0007", 42 becomes "0042"
                        ' and 123 becomes "0123". From 1000 upward, counter keeps the unpadded
                        ' value set just above.
                        If count < 1000 Then
                            If count < 100 Then
                                If count < 10 Then
                                    counter = "000" & count.ToString
                                Else
                                    counter = "00" & count.ToString
                                End If
                            Else
                                counter = "0" & count.ToString
                            End If
                        End If

                        tempext = f(increment).Extension

                        'if no file type (EG jpg, txt etc) is included, then file will be copied into existing folder but will have no file type, which is pretty pointless
                        If f(increment).Extension.Length > 1 Then
                            ' With an extension, the copy is named like
                            ' "2021-03-07-09-05-04-042-0007.jpg", with the number placed before
                            ' the extension.
                            tempstring = tempstring & "-" & counter & tempext
                            list.Add(tempstring)
                            ' With overwrite set to False, a name already present in the
                            ' destination throws. The Catch block then ends the loop, so files
                            ' copied earlier stay where they are, and the originals are never
                            ' moved.
                            f(increment).CopyTo(FolderBrowserDialog2.SelectedPath & "\" & tempstring, False)

                        Else
                            list.Add(tempstring)
                            ' Without an extension, the number simply ends the name, as in
                            ' "…-042-0007".
                            f(increment).CopyTo(FolderBrowserDialog2.SelectedPath & "\" & tempstring & "-" & counter, False)

                        End If

                        ProgressBar1.Value = ProgressBar1.Value + 1
                        filecounter = filecounter + 1

                    Next

                Catch ex As Exception
                    ' tempstring and counter still hold the values for the file that was being
                    ' copied when the exception was raised.
                    MsgBox(tempstring & "..." & because & "..." & counter & "..." & ex.ToString)
                    Exit Sub
                End Try

                ' vbCr puts the destination path on its own line.
                MsgBox("Successfully renamed " & filecounter.ToString & " files, to date created order." & vbCr & "Files were saved to: " & FolderBrowserDialog2.SelectedPath)
                ' Reached only when every file was copied, because the Catch block exits the
                ' method before this point.
                ProgressBar1.Value = 0

            End If

        End If

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' With no selection SelectedIndex is -1, so the label reads "File 0 of N".
        Label5.Text = "File " & (ListBox1.SelectedIndex + 1).ToString & " of " & totalfilesfound.ToString

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.galvinor.example")
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Label5.Text = "File " & (ListBox2.SelectedIndex + 1).ToString & " of " & totalfilesfound.ToString
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        Dim p As New Process()

        p.StartInfo.FileName = "www.file-r.example"
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal

        p.Start()

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick

        ' ListBox1 names do not exist on disk. The file opened is the ListBox2 entry at the same
        ' index, found in the listed folder. Nothing is opened while nothing is selected.
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' Items.Item returns an Object, and the & operator turns it into text for the path.
        Dim tempstring As String = dirstring & "\" & ListBox2.Items.Item(ListBox1.SelectedIndex)
        Dim p As New Process()

        p.StartInfo.FileName = tempstring
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal

        p.Start()

        ' Setting the index raises ListBox2's SelectedIndexChanged handler, which writes the same
        ' text to Label5.
        ListBox2.SelectedIndex = ListBox1.SelectedIndex
        Label5.Text = "File " & (ListBox1.SelectedIndex + 1).ToString & " of " & totalfilesfound.ToString

    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick

        If ListBox2.SelectedIndex = -1 Then Exit Sub
        ' ListBox2 holds the real file names, so its own selected entry is the file that gets
        ' opened.
        Dim tempstring As String = dirstring & "\" & ListBox2.Items.Item(ListBox2.SelectedIndex)
        Dim p As New Process()

        p.StartInfo.FileName = tempstring
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal

        p.Start()

        ' Keeps ListBox1 on the row that has the same index as the file just opened.
        ListBox1.SelectedIndex = ListBox2.SelectedIndex
        Label5.Text = "File " & (ListBox2.SelectedIndex + 1).ToString & " of " & totalfilesfound.ToString

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button1 and Button2 set Maximum to the file count of their folder, so only the starting
        ' point is set here.
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
    End Sub

    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' Keeps both lists on the same index. A single click does not open any file.
        ListBox2.SelectedIndex = ListBox1.SelectedIndex
    End Sub

    Private Sub ListBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        ListBox1.SelectedIndex = ListBox2.SelectedIndex
    End Sub
End Class
