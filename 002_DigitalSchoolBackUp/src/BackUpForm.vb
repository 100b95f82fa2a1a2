Imports Microsoft.VisualBasic
Imports System.IO
''' <summary>
''' Lets the user pick a folder and writes the database archive there; after a successful backup the
''' whole program exits.
''' </summary>
Public Class BackUpForm

    Private Sub BackUpForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub BackUpForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click

        ' Cancelling leaves any path already in the box unchanged.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        BackUpDirectoryTextBox.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    Private Sub BackUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpButton.Click
        Dim FileName As String
        ' Only an empty box is rejected; a typed path is not checked for existence here.
        If BackUpDirectoryTextBox.Text = String.Empty Then
            MessageBox.Show("BackUp Path should be selected", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Parts are not zero-padded, so day 5, month 3 at 9:07:03 gives "_5-3-<year>-9-7-3".
            FileName = "_" & DateTime.Now.Day & "-" & DateTime.Now.Month & "-" & DateTime.Now.Year & "-" & DateTime.Now.Hour & "-" & DateTime.Now.Minute & "-" & DateTime.Now.Second
            ' The database is taken from the folder holding the executable, not from a
            ' configurable location.
            Call clsZip.ZipData(Application.StartupPath, BackUpDirectoryTextBox.Text & "\SMGS" & FileName & ".zip")
            ' End terminates the process, so the cursor reset below runs only after a failure.
            MessageBox.Show("BackUp Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class

''' <summary>
''' Archive helpers; each call reads whole files into memory before writing them.
''' </summary>
Public Class clsZip

    ' BackUp Access Database File 
    Public Shared Sub ZipData(ByVal sSourceDir As String, ByVal sFileName As String)
        Dim crcValue As ICSharpCode.SharpZipLib.Checksum.Crc32
        Dim myFiles() As String
        Dim sCurFile As String
        Dim sLFCurFile As String
        Dim zipBuffer() As Byte
        Dim entryZip As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim zipFileStream As ICSharpCode.SharpZipLib.Zip.ZipOutputStream
        Dim fsReadFile As FileStream

        crcValue = New ICSharpCode.SharpZipLib.Checksum.Crc32()
        ' Find all the files
        myFiles = Directory.GetFiles(sSourceDir)

        '***************** ZIP *****************'
        zipFileStream = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(sFileName))
        ' The streams are closed in Finally, also when the database cannot be opened or read.
        Try
            ' Define the zip level
            ' 0 - store only
            ' 1 - fastest algorithm
            ' 9 - maximun compression rate
            zipFileStream.SetLevel(6)

            For Each sCurFile In myFiles

                If sCurFile IsNot Nothing Then

                    ' Reduces "C:\App\SMGS.mdb" to "SMGS.mdb"; the comparison is case-sensitive, so
                    ' "smgs.mdb" is skipped.
                    sLFCurFile = Path.GetFileName(sCurFile)
                    If sLFCurFile = "SMGS.mdb" Then
                        ' open file to read
                        fsReadFile = File.OpenRead(sCurFile)

                        ' The upper bound is Length - 1, so the buffer holds exactly Length bytes.
                        ReDim zipBuffer(fsReadFile.Length - 1)

                        fsReadFile.Read(zipBuffer, 0, zipBuffer.Length)

                        ' Make a new ZipEntry
                        entryZip = New ICSharpCode.SharpZipLib.Zip.ZipEntry(sLFCurFile)
                        entryZip.DateTime = DateTime.Now
                        ' Specify the file size
                        entryZip.Size = fsReadFile.Length
                        ' Close the file
                        fsReadFile.Close()

                        ' Calculate and specify the CRC for this file
                        crcValue.Reset()
                        crcValue.Update(zipBuffer)
                        entryZip.Crc = crcValue.Value()
                        ' Add the next file to be zipped
                        zipFileStream.PutNextEntry(entryZip)
                        ' Add the file to the zip
                        zipFileStream.Write(zipBuffer, 0, zipBuffer.Length)
                        ' Only the first matching file is stored; if none matches, the archive has no
                        ' entries.
                        Exit For
                    End If
                End If
            Next

            ' Finish writes the archive's closing directory; Close in Finally then releases the output
            ' file, and the database file too when reading it failed.
            zipFileStream.Finish()
        Finally
            If fsReadFile IsNot Nothing Then fsReadFile.Close()
            zipFileStream.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Packs only the top-level files of sSourceDir, each under its bare file name, into an
    ''' encrypted archive.
    ''' </summary>
    Public Shared Sub ZipIT(ByVal sSourceDir As String, ByVal sFileName As String)
        Dim myFiles() As String
        Dim crcValue As ICSharpCode.SharpZipLib.Checksum.Crc32
        Dim sCurFile As String
        Dim zipBuffer() As Byte
        Dim entryZip As ICSharpCode.SharpZipLib.Zip.ZipEntry
        ' zipFileStream object is where the zipped file is stored
        Dim zipFileStream As ICSharpCode.SharpZipLib.Zip.ZipOutputStream
        Dim fsReadFile As FileStream

        myFiles = Directory.GetFiles(sSourceDir)
        crcValue = New ICSharpCode.SharpZipLib.Checksum.Crc32()

        zipFileStream = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(sFileName))
        ' The streams are closed in Finally, also when a file cannot be opened or read.
        Try
            ' Define the zip level
            ' 0 - store only
            ' 1 - fastest algorithm
            ' 9 - maximun compression rate
            zipFileStream.SetLevel(6)
            'Password used
            zipFileStream.Password = "ZIP_PASSWORD_PLACEHOLDER" '*********Password Sets To Zip*******

            For Each sCurFile In myFiles

                ' open File1 to read
                fsReadFile = File.OpenRead(sCurFile)

                ReDim zipBuffer(fsReadFile.Length - 1)

                fsReadFile.Read(zipBuffer, 0, zipBuffer.Length)

                ' Make a new ZipEntry
                entryZip = New ICSharpCode.SharpZipLib.Zip.ZipEntry(GetFileNameFromFullPath(sCurFile))
                entryZip.DateTime = DateTime.Now
                ' Specify the file size
                entryZip.Size = fsReadFile.Length
                ' Close the file
                fsReadFile.Close()

                ' Calculate and specify the CRC for this file
                crcValue.Reset()
                ' Reset before each file keeps one file's bytes out of the next file's CRC.
                crcValue.Update(zipBuffer)
                entryZip.Crc = crcValue.Value()
                ' Add the next file to be zipped
                zipFileStream.PutNextEntry(entryZip)
                ' Add the file to the zip
                zipFileStream.Write(zipBuffer, 0, zipBuffer.Length)
            Next

            zipFileStream.Finish()
        Finally
            If fsReadFile IsNot Nothing Then fsReadFile.Close()
            zipFileStream.Close()
        End Try


    End Sub


    ''' <summary>
    ''' "C:\a\b.txt" gives "b.txt" with surrounding spaces trimmed; a path without a separator is
    ''' returned as is.
    ''' </summary>
    Public Shared Function GetFileNameFromFullPath(ByVal sPath As String) As String
        Dim lIdx As Integer

        lIdx = Math.Max(InStrRev(sPath, "\"), InStrRev(sPath, "/"))
        If lIdx > 0 Then Return Trim(Mid(sPath, (lIdx + 1), Len(sPath)))

        Return sPath
    End Function


    ''' <summary>
    ''' Only the first entry is checked; any other name shows an error and returns False.
    ''' </summary>
    Public Shared Function UnzipIT(ByVal sFileName As String, ByVal sDirName As String) As Boolean

        ' unzipFileStream takes the compressed file 
        Dim unzipFileStream As ICSharpCode.SharpZipLib.Zip.ZipInputStream
        ' unzippedFile is where the uncompressed file is stored
        Dim unzippedFile As FileStream
        Dim entryZip As ICSharpCode.SharpZipLib.Zip.ZipEntry
        ' Define the actual data for data to be moved from the zip to the
        ' unzip file. Size is defined as a bit stream in increments of 2048 bytes.
        Dim zipBuffer() As Byte
        Dim iZippedByte As Integer
        Dim sFName As String
        unzipFileStream = New ICSharpCode.SharpZipLib.Zip.ZipInputStream(File.OpenRead(sFileName))
        unzipFileStream.Password = "ZIP_PASSWORD_PLACEHOLDER" 'Set Password
        ' Position the stream at the first byte
        entryZip = unzipFileStream.GetNextEntry()
        ' An archive with no entry (ZipData finding no database) leaves sFName empty: invalid.
        If entryZip IsNot Nothing Then
            sFName = System.IO.Path.GetFileName(entryZip.Name)
        End If


        ' Any folder part of the entry name is ignored; only the file name must match.
        If sFName = "SMGS.mdb" Then
            'Create Drectory for UnZip File
            Directory.CreateDirectory(sDirName)

            ' Open the file for writing
            unzippedFile = File.Create(sDirName & "tempDb.mdb")

            ' Start reading from the position where the current zip is tested
            ' The next step is to move the actual data over to zipped Files
            iZippedByte = 2048

            ' This is where the data takes place, zipReadFile is the compressed file,
            ' file is the uncompressed file
            ReDim zipBuffer(iZippedByte)

            ' Both files are closed in Finally, also when the entry cannot be read.
            Try
                While True
                    ' Read returns 0 at the end of the entry, which ends the copy.
                    iZippedByte = unzipFileStream.Read(zipBuffer, 0, zipBuffer.Length)
                    If (iZippedByte > 0) Then
                        unzippedFile.Write(zipBuffer, 0, iZippedByte)
                    Else
                        Exit While
                    End If
                End While
            Finally
                unzippedFile.Close()
                unzipFileStream.Close()
            End Try

            Return True
        Else
            unzipFileStream.Close()
            MessageBox.Show("Invalid BackUp File", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function

End Class
