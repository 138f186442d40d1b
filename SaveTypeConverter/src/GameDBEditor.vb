''' <summary>
''' Declares GameDBEditor here without members, adding no state or behaviour.
''' </summary>
Public Class GameDBEditor

End Class
