''' <summary>
''' Windows Forms window that converts a save file from one format to another. On load it fills the
''' source, target and size boxes from the converter's input and output format collections and its
''' size array. Each box's text is later mapped back to a format through GetByFriendlyID. The
''' convert button is enabled only while the input path names an existing file. Converting reads the
''' input bytes, passes them with the chosen formats and size to Convert.ToFormat, and writes the
''' result to a file picked in the save dialog.
''' </summary>
Public Class Form1
    Public CurrentDirectory As String
    Private Sub btnBrowse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse1.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        txtInput.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CurrentDirectory = System.Environment.CurrentDirectory
        For Each Format As Save_File_Converter.Converter.SaveFormat In Save_File_Converter.Converter.SaveFormat.InputFormatCollection
            cbSource.Items.Add(Format.FriendlyName)
        Next
        ' Setting index 0 throws if the collection added nothing, so each list needs at least one
        ' entry.
        cbSource.SelectedIndex = 0
        For Each Format As Save_File_Converter.Converter.SaveFormat In Save_File_Converter.Converter.SaveFormat.OutputFormatCollection
            cbTarget.Items.Add(Format.FriendlyName)
        Next
        ' This assignment raises cbTarget_SelectedIndexChanged, so cbSize's enabled state is set
        ' even before cbSize is filled.
        cbTarget.SelectedIndex = 0
        cbSize.Items.AddRange(Save_File_Converter.Converter.SizeManager.SizeArray)
        cbSize.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Scans in order and returns True on the first ID match; an empty list gives False.
    ''' </summary>
    Public Function ListContains(ByVal List As List(Of Save_File_Converter.Converter.SaveFormat), ByVal FindID As String) As Boolean
        For Each X As Save_File_Converter.Converter.SaveFormat In List
            If X.ID = FindID Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The Boolean is True for the source box and False for the target box, matching the
        ' collections used to fill each one.
        Dim inputFormat As Save_File_Converter.Converter.SaveFormat = Save_File_Converter.Converter.SaveFormat.GetByFriendlyID(CType(cbSource.SelectedItem, String), True)
        Dim targetFormat As Save_File_Converter.Converter.SaveFormat = Save_File_Converter.Converter.SaveFormat.GetByFriendlyID(CType(cbTarget.SelectedItem, String), False)
        ' For an extension of "sav" this gives "Target Format (*.sav)|*.sav|All Files (*.*)|*.*".
        SaveFileDialog1.Filter = "Target Format (*." + targetFormat.Extension + ")|*." + targetFormat.Extension + "|All Files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim data As Byte()
            ' Only the ARDSMEUSDUC target asks for game name, save name and description; other
            ' targets get empty strings.
            If Save_File_Converter.Converter.SaveFormat.SaveFormatsEqual(targetFormat, Save_File_Converter.Converter.SaveFormat.ARDSMEUSDUC) Then
                Dim d As New DUCDialog()
                If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The size is found by cbSize's index into SizeArray, which works because
                    ' cbSize was filled from that array in the same order.
                    data = Save_File_Converter.Converter.Convert.ToFormat(System.IO.File.ReadAllBytes(txtInput.Text), inputFormat, targetFormat, Save_File_Converter.Converter.SizeManager.Size(Save_File_Converter.Converter.SizeManager.SizeArray(cbSize.SelectedIndex)), d.GameName, d.SaveName, d.SaveDescription)
                Else
                    ' Cancelling the dialog still converts, with empty names and description.
                    data = Save_File_Converter.Converter.Convert.ToFormat(System.IO.File.ReadAllBytes(txtInput.Text), inputFormat, targetFormat, Save_File_Converter.Converter.SizeManager.Size(Save_File_Converter.Converter.SizeManager.SizeArray(cbSize.SelectedIndex)), "", "", "")
                End If
            Else
                data = Save_File_Converter.Converter.Convert.ToFormat(System.IO.File.ReadAllBytes(txtInput.Text), inputFormat, targetFormat, Save_File_Converter.Converter.SizeManager.Size(Save_File_Converter.Converter.SizeManager.SizeArray(cbSize.SelectedIndex)), "", "", "")
            End If
            ' False means replace rather than append, so an existing file is overwritten.
            My.Computer.FileSystem.WriteAllBytes(SaveFileDialog1.FileName, data, False)
            MessageBox.Show("File sucessfully converted!")
        End If
    End Sub

    Private Sub cbSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSource.SelectedIndexChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        AboutBox1.Show()
    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        ' Also runs when FileOk sets the text, so a picked file enables conversion at once.
        Button1.Enabled = IO.File.Exists(txtInput.Text)
    End Sub

    Private Sub cbTarget_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTarget.SelectedIndexChanged
        Dim selectedFormat As Save_File_Converter.Converter.SaveFormat = Save_File_Converter.Converter.SaveFormat.GetByFriendlyID(CType(cbTarget.SelectedItem, String), False)
        ' A nonzero Length means the target format sets the size itself, so cbSize is disabled;
        ' its selected index is still passed to ToFormat.
        cbSize.Enabled = selectedFormat.Length = 0
    End Sub
End Class
