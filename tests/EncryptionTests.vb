''' <summary>Encrypting and decrypting a folder or a file from the encryption panels; the lock file's password encoding.</summary>
Public Class EncryptionTests
    Inherits MainWindowTest
    ''' <summary>
    ''' This is a fresh folder per test instance, and both panels browse it through their trees.
    ''' </summary>
    Private ReadOnly folder As String = ScratchFolder()

    ''' <summary>Encrypts the folder, or the file selected in the list; focus, when given, is left on another row.</summary>
    Private Sub Encrypt(ByVal target As String, ByVal password As String, Optional ByVal outcome As String = "Encryption completed", Optional ByVal focus As String = Nothing)
        main.btnEncyption.PerformClick()
        main.expEncryptTree.SelectedItem = New ExplorerControls.CShItem(folder)
        ' A file target is selected in the list. A folder target has only the tree selection,
        ' which processes the whole folder.
        If IO.File.Exists(target) Then SelectRow(main.expEncryptLV, target)
        ' Focus is put on another row, matched by column 5's text, the full path. This checks that
        ' the run acts on the selected row, not the focused one.
        If focus IsNot Nothing Then main.expEncryptLV.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(5).Text = focus).Focused = True
        main.txtEncryptPass.Text = password
        main.txtEncryptConPass.Text = password
        ui.Messages.Clear()
        main.btnEncryptConfirm.PerformClick()
        ' The outcome defaults to success; failure tests pass the error message they expect
        ' instead.
        ui.WaitForMessage(outcome)
        Assert.False(main.pgEncryption.Visible)
    End Sub

    Private Sub Decrypt(ByVal target As String, ByVal password As String, Optional ByVal outcome As String = "Decryption completed")
        main.btnDecyptpanel.PerformClick()
        main.expDecryptTree.SelectedItem = New ExplorerControls.CShItem(folder)
        If IO.File.Exists(target) Then SelectRow(main.expDecryptLV, target)
        main.txtDecryptPass.Text = password
        main.txtDecryptConPass.Text = password
        ui.Messages.Clear()
        main.btnDecryptConfirm.PerformClick()
        ui.WaitForMessage(outcome)
        Assert.False(main.pgDecrypt.Visible)
    End Sub

    <Fact>
    Public Sub FolderWithTwoFilesComesBackTheSame()
        Dim a = MakeFile(Path.Combine(folder, "a.txt"), "first file")
        ' A 5000-character file in a subfolder checks that subfolders are walked and that longer
        ' content survives the round trip.
        Dim b = MakeFile(Path.Combine(folder, "sub", "b.bin"), New String("x"c, 5000))
        Encrypt(folder, "secret")
        ' Each file is replaced by one named with ".Encrypted" appended, and the original is
        ' removed.
        Assert.False(IO.File.Exists(a) OrElse IO.File.Exists(b))
        Assert.NotEqual("first file", IO.File.ReadAllText(a & ".Encrypted"))
        Decrypt(folder, "secret")
        Assert.Equal("first file", IO.File.ReadAllText(a))
        Assert.Equal(New String("x"c, 5000), IO.File.ReadAllText(b))
        ' After decryption no .Encrypted file remains anywhere below the folder.
        Assert.Empty(Directory.GetFiles(folder, "*.Encrypted", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeEncryptedIsKeptAndTheFolderRunFails()
        Dim a = MakeFile(Path.Combine(folder, "a.txt"), "first file")
        Dim b = MakeFile(Path.Combine(folder, "b.txt"), "kept")
        ' A directory already named b.txt.Encrypted blocks b's encrypted copy. The run reports an
        ' error and b stays unchanged, while a is still encrypted.
        Directory.CreateDirectory(b & ".Encrypted")
        Encrypt(folder, "secret", "Error during encryption")
        Assert.Equal("kept", IO.File.ReadAllText(b))
        Assert.True(IO.File.Exists(a & ".Encrypted"))
    End Sub

    <Fact>
    Public Sub SingleFileComesBackTheSame()
        Dim a = MakeFile(Path.Combine(folder, "a.txt"), "only this one")
        Dim other = MakeFile(Path.Combine(folder, "other.txt"), "left alone")
        ' Passing other as focus checks that only the selected file is encrypted and the focused
        ' one is left alone.
        Encrypt(a, "secret", focus:=other)
        Assert.True(IO.File.Exists(a & ".Encrypted"))
        Assert.False(IO.File.Exists(a))
        Assert.True(IO.File.Exists(other))
        Decrypt(a & ".Encrypted", "secret")
        Assert.Equal("only this one", IO.File.ReadAllText(a))
        Assert.False(IO.File.Exists(a & ".Encrypted"))
    End Sub

    <Fact>
    Public Sub WrongPasswordLeavesTheEncryptedFileAndFails()
        Dim a = MakeFile(Path.Combine(folder, "a.txt"), "guarded")
        Encrypt(a, "secret")
        Decrypt(a & ".Encrypted", "wrong-one", "Error during decryption")
        ' A wrong password on a single file also shows a message containing "correctpassword".
        Assert.True(ui.Said("correctpassword"))
        ' Decrypting the folder with the wrong password also fails. The encrypted file stays, and
        ' the original is not recreated.
        Decrypt(folder, "wrong-one", "Error during decryption")
        Assert.True(IO.File.Exists(a & ".Encrypted"))
        Assert.False(IO.File.Exists(a))
    End Sub

    <Fact>
    Public Sub PasswordRulesAndTheConfirmationStopBeforeAnythingChanges()
        Dim a = MakeFile(Path.Combine(folder, "a.txt"), "kept")
        main.btnEncyption.PerformClick()
        main.expEncryptTree.SelectedItem = New ExplorerControls.CShItem(folder)
        ' Each tuple holds the password, the confirmation and the one message expected: a
        ' mismatch, a blank password, and one shorter than three characters.
        For Each c In {("abc", "abd", "Please provide password and confirm password same"),
                       ("", "", "Please provide password!Blank password is not allowed"),
                       ("ab", "ab", "Please provide password atleast three character long")}
            main.txtEncryptPass.Text = c.Item1
            main.txtEncryptConPass.Text = c.Item2
            ui.Messages.Clear()
            main.btnEncryptConfirm.PerformClick()
            Assert.Equal(c.Item3, Assert.Single(ui.Messages))
        Next
        main.txtEncryptPass.Text = "secret"
        main.txtEncryptConPass.Text = "secret"
        ' Answering No to the confirmation question stops the run: the file is untouched and the
        ' progress bar stays hidden.
        ui.Answer = DialogResult.No
        main.btnEncryptConfirm.PerformClick()
        Assert.Equal("kept", IO.File.ReadAllText(a))
        Assert.False(main.pgEncryption.Visible)
    End Sub

    <Fact>
    Public Sub LockFilePasswordEncodingRoundTrips()
        ' The encoding used for the lock file's password must round-trip. decryption returns
        ' nothing used here; its result is read from Encryption_decrypt.globalfinal.
        Dim encoded As String = Encryption_decrypt.encryption("p@ss w0rd!")
        Assert.NotEqual("p@ss w0rd!", encoded)
        Encryption_decrypt.decryption(encoded)
        Assert.Equal("p@ss w0rd!", Encryption_decrypt.globalfinal)
    End Sub
End Class
