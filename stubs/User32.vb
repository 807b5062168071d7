' Stand-in for the User32 system-menu functions that DisableX calls. There is no
' Windows system menu under X11, so each call does nothing and answers 0.
Module User32

    Public Function GetSystemMenu(ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
        Return 0
    End Function

    Public Function RemoveMenu(ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
        Return 0
    End Function

    Public Function DrawMenuBar(ByVal hwnd As Integer) As Integer
        Return 0
    End Function

    Public Function GetMenuItemCount(ByVal hMenu As Integer) As Integer
        Return 0
    End Function

End Module
