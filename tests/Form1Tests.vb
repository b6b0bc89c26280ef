Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each Fact, so every test gets its own empty temporary folder and
''' a freshly shown Form1, and Dispose closes the form and deletes the folder. The assembly
''' attribute runs the tests one at a time, which matters because they share Application.OpenForms
''' and the test at the end changes the process-wide PATH.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The offset where the form reads the names in the dropped pes2012.exe; the first offset in
    ''' the apply test, 17802540, is this plus 7, the six-character main name and its slash.
    ''' </summary>
    Private Const MainAt As Long = 17802533
    ''' <summary>
    ''' A six-character main name, a slash, then a 25-character sub name: 32 characters, which
    ''' matches the read counts 6, 25 and 32 used below.
    ''' </summary>
    Private Const OldNames As String = "OLDMAI/OLDSUBMAINNAMEOLDSUBMAIN1"
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Form As New Form1

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Directory.Delete(Folder, True)
    End Sub

    ' A sparse file of the game's size, holding only the given text at the given offset.
    Private Function MakeFile(name As String, length As Long, offset As Long, text As String) As String
        Dim file As String = Path.Combine(Folder, name)
        ' SetLength grows the file to the full size before the seek, so every byte the form reads
        ' outside the written text is zero; an empty text writes nothing.
        Using stream As New FileStream(file, FileMode.Create)
            stream.SetLength(length)
            stream.Seek(offset, SeekOrigin.Begin)
            ' ASCII gives one byte per character, so text.Length is also the byte count.
            stream.Write(System.Text.Encoding.ASCII.GetBytes(text), 0, text.Length)
        End Using
        Return file
    End Function

    Private Function ReadAt(file As String, offset As Long, count As Integer) As String
        Using stream As FileStream = IO.File.OpenRead(file)
            stream.Seek(offset, SeekOrigin.Begin)
            ' The files hold ASCII only, so each char read here comes from exactly one byte at the
            ' offset.
            Return New BinaryReader(stream).ReadChars(count)
        End Using
    End Function

    Private Sub Raise(handler As String, panel As Panel, e As DragEventArgs)
        ' OnDragDrop and OnDragEnter are protected members of Control, hence the NonPublic lookup;
        ' invoking them on the panel raises the events the form handles, with no real mouse drag.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(panel, {e})
    End Sub

    Private Function Drag(data As DataObject) As DragEventArgs
        ' The effect starts as None, so any change seen after OnDragEnter was made by the form's
        ' handler.
        Return New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    Private Function Files(file As String) As DataObject
        Return New DataObject(DataFormats.FileDrop, New String() {file})
    End Function

    ' Runs the action and closes each modal dialog that it opens; returns how many it closed.
    Private Function CloseDialogs(action As Action) As Integer
        Dim dialogs As New List(Of Form)
        ' Tick fires through the message loop, which a modal form's own loop keeps pumping while
        ' action is blocked, so the handler can close it.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each dialog As Form In Application.OpenForms
                                           ' The list keeps each modal form once, so the count is
                                           ' the number of distinct dialogs, not the number of
                                           ' ticks.
                                           If dialog.Modal AndAlso Not dialogs.Contains(dialog) Then dialogs.Add(dialog)
                                       Next
                                       dialogs.ForEach(Sub(dialog) dialog.Close())
                                   End Sub
            timer.Start()
            action()
        End Using
        Return dialogs.Count
    End Function

    ' pes2012.exe with "OLDMAI" as Main Name and "OLDSUBMAINNAMEOLDSUBMAIN1" as SubMain Name,
    ' and a settings.exe, both dropped in the program's order.
    Private Function DropBoth() As String()
        Dim pes As String = MakeFile("pes2012.exe", 18152200, MainAt, OldNames)
        Dim settings As String = MakeFile("settings.exe", 548200, 548117, OldNames)
        Raise("OnDragDrop", Form.Panel1, Drag(Files(pes)))
        Raise("OnDragDrop", Form.Panel2, Drag(Files(settings)))
        Return {pes, settings}
    End Function

    <Fact>
    Public Sub StartShowsTheFormWithBothPanelsTakingDrops()
        Assert.True(Form.Visible)
        Assert.True(Form.Panel1.AllowDrop)
        Assert.True(Form.Panel2.AllowDrop)
        Assert.Equal("No File !", Form.lblFileGet.Text)
    End Sub

    <Fact>
    Public Sub DroppingBothFilesLoadsTheNamesOutOfPes2012()
        Dim pes As String = MakeFile("pes2012.exe", 18152200, MainAt, OldNames)
        ' The settings file is dropped first and holds only zeros, so the main name stays empty
        ' until pes2012.exe arrives.
        Raise("OnDragDrop", Form.Panel2, Drag(Files(MakeFile("settings.exe", 548200, 0, ""))))
        Assert.Equal("Setting.exe Get !", Form.lblFileGet.Text)
        Assert.Equal("", Form.txtMainName.Text)
        Raise("OnDragDrop", Form.Panel1, Drag(Files(pes)))
        Assert.Equal("Setting.exe Get ! - Pes2012.exe Get !", Form.lblFileGet.Text)
        Assert.Equal(pes, Form.lblPes12_Exe.Text)
        Assert.Equal("OLDMAI", Form.txtMainName.Text)
        Assert.Equal("OLDSUBMAINNAMEOLDSUBMAIN1", Form.txtSubMainName.Text)
        ' Loading the names must leave no .txt file in the test program's folder.
        Assert.Empty(Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.txt"))
    End Sub

    <Fact>
    Public Sub PanelsTakeOnlyFileDragsAndTheGamesFiles()
        Dim text As DragEventArgs = Drag(New DataObject(DataFormats.Text, "pes2012.exe"))
        Raise("OnDragEnter", Form.Panel1, text)
        Assert.Equal(DragDropEffects.None, text.Effect)
        ' Only the data format is checked on enter; this path does not exist yet still gets Copy.
        Dim file As DragEventArgs = Drag(Files("pes2012.exe"))
        Raise("OnDragEnter", Form.Panel2, file)
        Assert.Equal(DragDropEffects.Copy, file.Effect)

        ' Wrong file name on Panel1 and the right name on the wrong panel: neither is accepted.
        Raise("OnDragDrop", Form.Panel1, Drag(Files(MakeFile("pes2011.exe", 1, 0, ""))))
        Raise("OnDragDrop", Form.Panel2, Drag(Files(MakeFile("pes2012.exe", 1, 0, ""))))
        Assert.Equal("No File !", Form.lblFileGet.Text)
        ' Text data dropped on a panel opens exactly one dialog and loads nothing.
        Assert.Equal(1, CloseDialogs(Sub() Raise("OnDragDrop", Form.Panel1, Drag(New DataObject(DataFormats.Text, "x")))))
        Assert.Equal("No File !", Form.lblFileGet.Text)
    End Sub

    <Fact>
    Public Sub ApplyWithBackUpWritesBothNamesIntoBothFiles()
        Dim dropped As String() = DropBoth()
        Form.txtMainName.Text = "NEWMAI"
        Form.txtSubMainName.Text = "NEWSUBMAINNAMENEWSUBMAIN2"
        Form.backup.Checked = True
        Assert.Equal(1, CloseDialogs(AddressOf Form.cmd_Apply.PerformClick))
        ' Each offset is where a sub name is written, with the main name 7 bytes before it, for
        ' example 17802540 - 7 = MainAt.
        For Each subAt As Long In {17802540, 17802356, 17802644, 17802984, 18152180}
            Assert.Equal("NEWMAI", ReadAt(dropped(0), subAt - 7, 6))
            Assert.Equal("NEWSUBMAINNAMENEWSUBMAIN2", ReadAt(dropped(0), subAt, 25))
        Next
        Assert.Equal("NEWMAI/NEWSUBMAINNAMENEWSUBMAIN2", ReadAt(dropped(1), 548117, 32))
        ' The .backup copies keep the old names at the old offsets.
        Assert.Equal(OldNames, ReadAt(dropped(0) & ".backup", MainAt, 32))
        Assert.Equal(OldNames, ReadAt(dropped(1) & ".backup", 548117, 32))
        ' A successful apply resets the label.
        Assert.Equal("No File !", Form.lblFileGet.Text)
    End Sub

    <Fact>
    Public Sub ApplyWithAMissingFileOrAShortNameWritesNothing()
        Dim pes As String = MakeFile("pes2012.exe", 18152200, MainAt, OldNames)
        Raise("OnDragDrop", Form.Panel1, Drag(Files(pes)))
        Form.txtMainName.Text = "NEWMAI"
        Form.txtSubMainName.Text = "NEWSUBMAINNAMENEWSUBMAIN2"
        Dim unchanged As Byte() = IO.File.ReadAllBytes(pes)
        ' Only pes2012.exe has been dropped, so Apply shows one dialog and leaves the file byte
        ' for byte.
        Assert.Equal(1, CloseDialogs(AddressOf Form.cmd_Apply.PerformClick))
        Assert.Equal(unchanged, IO.File.ReadAllBytes(pes))

        Dim dropped As String() = DropBoth()
        Dim before As Byte()() = {IO.File.ReadAllBytes(dropped(0)), IO.File.ReadAllBytes(dropped(1))}
        ' Three characters, shorter than the six-character main name.
        Form.txtMainName.Text = "NEW"
        Assert.Equal(1, CloseDialogs(AddressOf Form.cmd_Apply.PerformClick))
        Assert.Equal(before(0), IO.File.ReadAllBytes(dropped(0)))
        Assert.Equal(before(1), IO.File.ReadAllBytes(dropped(1)))
        Assert.Equal("No File !", Form.lblFileGet.Text)
    End Sub

    <Fact>
    Public Sub TheLinkAsksExplorerToOpenTheSite()
        Dim explorer As String = Path.Combine(Folder, "explorer")
        ' A shell script named explorer that writes its arguments to a file beside it.
        IO.File.WriteAllText(explorer, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & explorer & ".opened""" & vbLf)
        Process.Start("chmod", "+x " & explorer).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The folder goes first in the colon-separated search path, so a process started as
        ' explorer resolves to the script.
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & searchPath)
        Try
            Form.ToolStripStatusLabel1.PerformClick()
            ' The script runs on its own, so the test polls for non-empty output for up to 50 ×
            ' 100 ms = 5 s.
            For wait As Integer = 1 To 50
                If IO.File.Exists(explorer & ".opened") AndAlso New FileInfo(explorer & ".opened").Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://www.galteto.example" & vbLf, IO.File.ReadAllText(explorer & ".opened"))
        Finally
            ' PATH is process-wide, so it is restored even when the assertion fails.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub
End Class
