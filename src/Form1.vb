' Lets the user drop two executables onto two panels, then reads two fixed-length text fields from
' the first one, lets the user edit them, and writes them back into both files. Each panel's drop
' handler stores the dropped path in a label and appends a note to lblFileGet. When lblFileGet
' matches one of two exact combined strings, LoadDir reads a 6-byte and a 25-byte field into the
' text boxes. Apply writes the text boxes back to five fixed offsets in the first file and one
' offset in the second, after optionally copying both files to ".backup" files.
Imports System.IO

Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ALLOW TO DRAG N DROP AT PANELs
        Panel1.AllowDrop = True
        Panel2.AllowDrop = True
    End Sub


    ''' <summary>
    ''' Only the first dropped path is kept, and it is stored in the label before the name check, so
    ''' a non-matching file still replaces the path.
    ''' </summary>
    Private Sub Panel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop
        Try
            lblPes12_Exe.Text = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            ' Mid is 1-based, so start Len-10 with length 11 takes the last 11 characters. For
            ' example, "C:\g\pes2012.exe" has 16 characters, so it starts at 6 and yields
            ' "pes2012.exe". The comparison is case-sensitive.
            Dim QName As String = Mid(lblPes12_Exe.Text, Len(lblPes12_Exe.Text) - 10, 11)
            If QName = "pes2012.exe" Then
                ' The first recognized file sets the note and the second appends to it, so the
                ' order of drops decides which of the two combined strings below is produced.
                If lblFileGet.Text = "No File !" Then
                    lblFileGet.Text = "Pes2012.exe Get !"
                Else
                    lblFileGet.Text = lblFileGet.Text & " - Pes2012.exe Get !"
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error Doing Drag/Drop")
        End Try

        ' This check also runs after a failed or non-matching drop; the two strings cover both
        ' drop orders.
        If lblFileGet.Text = "Pes2012.exe Get ! - Setting.exe Get !" Or lblFileGet.Text = "Setting.exe Get ! - Pes2012.exe Get !" Then
            LoadDir()
        End If

    End Sub

    ''' <summary>
    ''' Only file drops get the Copy effect; other data keeps no effect, so DragDrop is not raised
    ''' for it.
    ''' </summary>
    Private Sub Panel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Panel2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel2.DragDrop
        Try
            lbl_Setting.Text = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            ' Here the last 12 characters are compared with "settings.exe", while the status note
            ' spells it "Setting.exe".
            Dim QName As String = Mid(lbl_Setting.Text, Len(lbl_Setting.Text) - 11, 12)
            If QName = "settings.exe" Then
                If lblFileGet.Text = "No File !" Then
                    lblFileGet.Text = "Setting.exe Get !"
                Else
                    lblFileGet.Text = lblFileGet.Text & " - Setting.exe Get !"
                End If
            End If


        Catch ex As Exception
            MessageBox.Show("Error Doing Drag/Drop")
        End Try

        If lblFileGet.Text = "Pes2012.exe Get ! - Setting.exe Get !" Or lblFileGet.Text = "Setting.exe Get ! - Pes2012.exe Get !" Then
            LoadDir()
        End If
    End Sub

    Private Sub Panel2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel2.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Each field is copied to a scratch file in the application folder, read back with
    ''' File.ReadAllText to turn the bytes into a string, and then deleted. Errors, such as a
    ''' missing file, only show a message and leave the text boxes as they were.
    ''' </summary>
    Private Sub LoadDir()
        Try
            Using br As New BinaryReader(File.Open(lblPes12_Exe.Text, FileMode.Open))
                br.BaseStream.Seek(17802540, SeekOrigin.Begin)
                Dim Buff() As Byte = br.ReadBytes(25)
                File.WriteAllBytes(App_Path() & "\sub.txt", Buff) 'SubMain
                txtSubMainName.Text = File.ReadAllText(App_Path() & "\sub.txt")
                Kill(App_Path() & "\sub.txt")
                ' The 6-byte field ends at 17802538, one byte before the 25-byte field at
                ' 17802540; the same 7-byte spacing appears in every pair written by Apply.
                br.BaseStream.Seek(17802533, SeekOrigin.Begin)
                Buff = br.ReadBytes(6)
                File.WriteAllBytes(App_Path() & "\main.txt", Buff)  'MainFile
                txtMainName.Text = File.ReadAllText(App_Path() & "\main.txt")
                Kill(App_Path() & "\main.txt")
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub cmd_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Apply.Click
        ' Each write copies exactly 6 or 25 characters, so the lengths must match exactly.
        ' BinaryWriter encodes them as UTF-8, so the byte count equals the field size only if
        ' every character is ASCII.
        If Len(txtMainName.Text) = 6 And Len(txtSubMainName.Text) = 25 Then
            Try
                ' Each whole file is read into memory and written to path & ".backup", replacing
                ' any earlier backup with that name.
                If backup.Checked = True Then
                    Dim ff As Byte() = File.ReadAllBytes(lblPes12_Exe.Text)      'Pes2012.exe
                    File.WriteAllBytes(lblPes12_Exe.Text & ".backup", ff)
                    ff = File.ReadAllBytes(lbl_Setting.Text)      'Setting.exe
                    File.WriteAllBytes(lbl_Setting.Text & ".backup", ff)
                End If
                ' Both files are opened before any write, so a file that can't be opened leaves both
                ' unchanged.
                Using stream1 As FileStream = New FileStream(lbl_Setting.Text, FileMode.Open)
                    'Modifying Pes2012.exe
                    Using stream As FileStream = New FileStream(lblPes12_Exe.Text, FileMode.Open)
                        Dim binaryStream As BinaryWriter = New BinaryWriter(stream)
                        ' The same 25-character name goes to five offsets, and the 6-character
                        ' name goes 7 bytes before each one: 17802533, 17802349, 17802637,
                        ' 17802977 and 18152173.
                        stream.Seek(17802540, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtSubMainName.Text.ToCharArray(), 0, 25)  'to write
                        stream.Seek(17802356, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtSubMainName.Text.ToCharArray(), 0, 25)  'to write
                        stream.Seek(17802644, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtSubMainName.Text.ToCharArray(), 0, 25)  'to write
                        stream.Seek(17802984, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtSubMainName.Text.ToCharArray(), 0, 25)  'to write
                        stream.Seek(18152180, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtSubMainName.Text.ToCharArray(), 0, 25)  'to write
                        stream.Seek(17802533, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtMainName.Text.ToCharArray(), 0, 6)  'to write
                        stream.Seek(17802349, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtMainName.Text.ToCharArray(), 0, 6)  'to write
                        stream.Seek(17802637, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtMainName.Text.ToCharArray(), 0, 6)  'to write
                        stream.Seek(17802977, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtMainName.Text.ToCharArray(), 0, 6)  'to write
                        stream.Seek(18152173, SeekOrigin.Begin) 'seek to specified address
                        binaryStream.Write(txtMainName.Text.ToCharArray(), 0, 6)  'to write
                        stream.Close()
                        binaryStream.Close()
                    End Using
                    'Modifying Setting.exe
                    Dim binaryStream1 As BinaryWriter = New BinaryWriter(stream1)
                    stream1.Seek(548124, SeekOrigin.Begin) 'seek to specified address
                    binaryStream1.Write(txtSubMainName.Text.ToCharArray(), 0, 25)  'to write
                    stream1.Seek(548117, SeekOrigin.Begin) 'seek to specified address
                    binaryStream1.Write(txtMainName.Text.ToCharArray(), 0, 6)  'to write
                    binaryStream1.Close()
                    stream1.Close()
                End Using
                ' This is reached only if both files were written without an exception.
                MsgBox("Save SuccessFull", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        Else
            MsgBox("Invalid Text Len", MsgBoxStyle.Critical)
        End If
        ' This runs on success and on every error, so both files must be dropped again before the
        ' next load.
        lblFileGet.Text = "No File !"
    End Sub

    ''' <summary>
    ''' This is the application's base folder, used by LoadDir as the place for its scratch files.
    ''' </summary>
    Function App_Path() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Clicking the status label starts explorer with a fixed address, maximized and focused.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        Shell("explorer http://www.galteto.example", vbMaximizedFocus)
    End Sub
End Class
