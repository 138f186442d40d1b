''' <summary>
''' Builds a list of NDSROM entries from the ndsnamedb.txt file in Form1.CurrentDirectory by
''' creating that file if absent, then wrapping each key/value pair from NDSROMManager's Collection.
''' </summary>
Public Class DataSource

    Public Shared Function Rows() As List(Of Save_File_Converter.Converter.NDSROM)

        ' Closing the newly created empty file at once releases its handle before the manager is
        ' given the same path.
        If IO.File.Exists(Form1.CurrentDirectory & "/ndsnamedb.txt") = False Then IO.File.Create(Form1.CurrentDirectory & "/ndsnamedb.txt").Close()

        Dim ROMManager = New Save_File_Converter.Converter.NDSROMManager(Form1.CurrentDirectory & "/ndsnamedb.txt")

        Dim dt As New List(Of Save_File_Converter.Converter.NDSROM)
        For Each keyVal As KeyValuePair(Of String, String) In ROMManager.Collection()

            dt.Add(New Save_File_Converter.Converter.NDSROM(keyVal.Key, keyVal.Value))

        Next

        Return dt
    End Function

End Class
