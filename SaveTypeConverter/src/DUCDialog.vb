''' <summary>
''' Collects a game name, save name and description, which callers read through the properties after
''' OK or Cancel closes the dialog. On load it finds an .nds ROM beside Form1's input save, reads
''' its game code, and prefills the game name from a code=name list in ndsnamedb.txt.
''' </summary>
Public Class DUCDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult tells a ShowDialog caller whether to use the entered values.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public ReadOnly Property GameName() As String
        Get
            Return txtGameName.Text
        End Get
    End Property

    Public ReadOnly Property SaveName() As String
        Get
            Return txtSaveName.Text
        End Get
    End Property

    Public ReadOnly Property SaveDescription() As String
        Get
            Return txtSaveDesc.Text
        End Get
    End Property

    Private Sub DUCDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gamecode As String = ""
        Dim savelocation As String = Form1.txtInput.Text
        Dim romlocation As String
        Dim savefile As System.IO.FileInfo = New System.IO.FileInfo(savelocation)
        ' For game.sav this tries game.nds in the same folder.
        romlocation = savefile.Directory.FullName & "/" & System.IO.Path.GetFileNameWithoutExtension(savefile.Name()) & ".nds"
        If System.IO.File.Exists(romlocation) Then
            gamecode = Save_File_Converter.Converter.NDSROM.GetCountryCode(romlocation)
        End If
        If gamecode = "" Then
            ' This fallback runs only when no code was found, so game.sav becomes game.sav.nds.
            romlocation = savefile.Directory.FullName & "/" & savefile.Name() & ".nds"
            If System.IO.File.Exists(romlocation) Then
                gamecode = Save_File_Converter.Converter.NDSROM.GetCountryCode(romlocation)
            End If
        End If
        If Not gamecode = "" Then
            Dim names() As String
            If System.IO.File.Exists(Form1.CurrentDirectory & "/ndsnamedb.txt") Then
                names = System.IO.File.ReadAllLines(Form1.CurrentDirectory & "/ndsnamedb.txt")
                For Each item As String In names
                    ' Lines without "=" are skipped, and the first matching code wins. With no
                    ' match the name box keeps its designer text.
                    Dim nameinfo() As String = item.Split("=")
                    If nameinfo.Length > 1 AndAlso nameinfo(0) = gamecode Then
                        Me.txtGameName.Text = nameinfo(1)
                        Return
                    End If
                Next
            End If
        End If
    End Sub
End Class
