' Stand-in for Microsoft.VisualBasic.PowerPacks.DataRepeater, which no package registry serves: a
' plain control with an item template, the one member of its own that DUCDialog's designer sets.
Namespace Global.Microsoft.VisualBasic.PowerPacks
    Public Class DataRepeater
        Inherits System.Windows.Forms.Control

        Public ReadOnly Property ItemTemplate As New System.Windows.Forms.Panel
    End Class
End Namespace
