Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Drives the forms as the program joins them: through the default instances of My.Forms. They
''' need an X display.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' The project's My.Forms collection creates each default instance on first read, and assigning
    ''' Nothing to one disposes it, so the next read builds a fresh form.
    ''' </summary>
    Private Shared ReadOnly Property Forms() As Global.SaveTypeConverter.My.MyProject.MyForms
        Get
            Return Global.SaveTypeConverter.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Each test gets its own random temp folder, so database and save files from different tests
    ''' never meet.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Calls a protected On... method by reflection so the event fires as if the user had acted,
    ''' without opening any real dialog; the method name must not be overloaded, or GetMethod
    ''' throws.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    <Fact>
    Public Sub StartOpensTheMainWindowWithFormatsAndSizes()
        Dim app As Global.SaveTypeConverter.My.MyApplication = Global.SaveTypeConverter.My.MyProject.Application
        ' OnCreateMainForm is the startup step that sets MainForm; calling it directly builds the
        ' main window without starting a message loop.
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim f As SaveTypeConverter.Form1 = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Assert.Same(Forms.Form1, f)
        f.Show()
        Assert.Equal("Save Type Converter", f.Text)
        Assert.Equal(5, f.cbSource.Items.Count)
        Assert.Equal(5, f.cbTarget.Items.Count)
        Assert.Equal(New Object() {"Auto Detect", "0.5 KB", "8 KB", "32 KB", "64 KB", "128 KB", "256 KB", "512 KB", "1 MB"}, f.cbSize.Items.Cast(Of Object)())
        Assert.False(f.Button1.Enabled)
        Assert.True(f.cbSize.Enabled)
        ' Picking R4 as the target is expected to turn the size list off.
        f.cbTarget.SelectedItem = Save_File_Converter.Converter.SaveFormat.R4.FriendlyName
        Assert.False(f.cbSize.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub BrowseFillsTheInputBoxAndOnlyAnExistingFileEnablesConvert()
        Dim save As String = Path.Combine(NewFolder(), "game.sav")
        ' 512 zero bytes make a real 0.5 KB file.
        File.WriteAllBytes(save, New Byte(511) {})
        Dim f As SaveTypeConverter.Form1 = Forms.Form1
        f.Show()
        ' A non-empty path to a missing file still leaves Convert off, so enabling depends on the
        ' file existing.
        f.txtInput.Text = save & ".missing"
        Assert.False(f.Button1.Enabled)
        f.OpenFileDialog1.FileName = save
        ' Firing FileOk copies the dialog's FileName into the input box.
        Raise(f.OpenFileDialog1, "OnFileOk", New System.ComponentModel.CancelEventArgs())
        Assert.Equal(save, f.txtInput.Text)
        Assert.True(f.Button1.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutLinkOpensTheAboutBox()
        Dim f As SaveTypeConverter.Form1 = Forms.Form1
        f.Show()
        Raise(f.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0)))
        ' Reading the default instance gives the same AboutBox1 that the link showed, so Visible
        ' proves the link opened it.
        Dim about As SaveTypeConverter.AboutBox1 = Forms.AboutBox1
        Assert.True(about.Visible)
        Assert.Equal("Save Type Converter", about.LabelProductName.Text)
        about.OKButton.PerformClick()
        ' Closing the shown box disposes it.
        Assert.True(about.IsDisposed)
        f.Close()
    End Sub

    <Fact>
    Public Sub GameDatabaseRowsComeFromNdsnamedb()
        Dim folder As String = NewFolder()
        Forms.Form1.CurrentDirectory = folder
        ' An empty folder yields no rows but leaves an ndsnamedb.txt behind, as the next assert
        ' checks.
        Assert.Empty(SaveTypeConverter.DataSource.Rows())
        Assert.True(File.Exists(Path.Combine(folder, "ndsnamedb.txt")))
        ' Each line holds a four-letter game code, then "=", then the game name.
        File.WriteAllLines(Path.Combine(folder, "ndsnamedb.txt"), New String() {"ADAE=Pokemon Diamond", "APAE=Pokemon Pearl"})
        Dim rows As List(Of Save_File_Converter.Converter.NDSROM) = SaveTypeConverter.DataSource.Rows()
        Assert.Equal(New String() {"ADAE", "APAE"}, rows.Select(Function(r) r.CountryCode))
        Assert.Equal(New String() {"Pokemon Diamond", "Pokemon Pearl"}, rows.Select(Function(r) r.GameName))
        Using editor As New SaveTypeConverter.GameDBEditor()
            editor.Show()
            Assert.True(editor.Visible)
        End Using
        ' Dropping the default Form1 makes later tests start with a fresh one.
        Forms.Form1 = Nothing
    End Sub

    <Fact>
    Public Sub SaveInfoTakesTheGameNameFromARomBesideTheSave()
        Dim folder As String = NewFolder()
        ' The database lists Pearl first, so the match below depends on the code, not on line
        ' order.
        File.WriteAllLines(Path.Combine(folder, "ndsnamedb.txt"), New String() {"APAE=Pokemon Pearl", "ADAE=Pokemon Diamond"})
        Dim save As String = Path.Combine(folder, "game.sav")
        File.WriteAllBytes(save, New Byte(511) {})
        ' The bytes follow the Nintendo DS header layout: a 12-character title padded with spaces,
        ' then the game code ADAE at offset 12, then the maker code.
        Dim rom As Byte() = System.Text.Encoding.ASCII.GetBytes("POKEMON D   ADAE01")
        Forms.Form1.CurrentDirectory = folder
        Forms.Form1.txtInput.Text = save
        ' With no ROM beside the save, the name stays empty.
        Assert.Equal("", GameNameShown())
        ' A ROM named like the save path with ".nds" appended is found.
        File.WriteAllBytes(save & ".nds", rom)
        Assert.Equal("Pokemon Diamond", GameNameShown())
        File.Delete(save & ".nds")
        ' A ROM whose name is the save's name with ".sav" swapped for ".nds" is also found.
        File.WriteAllBytes(Path.Combine(folder, "game.nds"), rom)
        Assert.Equal("Pokemon Diamond", GameNameShown())
        ' A save with no extension finds game.nds too.
        Forms.Form1.txtInput.Text = Path.Combine(folder, "game")
        Assert.Equal("Pokemon Diamond", GameNameShown())
        Forms.Form1 = Nothing
    End Sub

    ''' <summary>
    ''' Opens a fresh dialog and reads GameName after Show, so whatever the dialog fills in when it
    ''' is shown is in place; Using disposes the dialog once the name has been taken.
    ''' </summary>
    Private Shared Function GameNameShown() As String
        Using d As New SaveTypeConverter.DUCDialog()
            d.Show()
            Return d.GameName
        End Using
    End Function
End Class
