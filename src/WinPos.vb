' Saves and restores a form's size, position, window state and border style in the application's
' INI file, in a section named after the form. Each read defaults to the form's current value, so
' a missing key leaves that property unchanged.
Imports EIFP.iniFile

Module WinPos
    Public Sub LoadWinPos(ByRef iForm As Form)
        With iForm
            .Size = New Size(CInt(GetIniData(GetIniPath, .Name, "Width", CStr(.Width))),
                        CInt(GetIniData(GetIniPath, .Name, "Height", CStr(.Height))))
            .Location = New Point(CInt(GetIniData(GetIniPath, .Name, "Left", CStr(.Left))),
                       CInt(GetIniData(GetIniPath, .Name, "Top", CStr(.Top))))
            .WindowState = CInt(GetIniData(GetIniPath, .Name, "WindowsState", .WindowState))
            .FormBorderStyle = CInt(GetIniData(GetIniPath, .Name, "FormBorderStyle", .FormBorderStyle))
        End With
    End Sub

    Public Sub SaveWinPos(ByRef iForm As Form)
        With iForm
            SetIniData(GetIniPath, .Name, "WindowsState", .WindowState)
            SetIniData(GetIniPath, .Name, "FormBorderStyle", .FormBorderStyle)
            ' Switching to Normal and Sizable before reading the bounds stores the restored-size
            ' rectangle rather than maximized or borderless bounds.
            .WindowState = FormWindowState.Normal
            .FormBorderStyle = FormBorderStyle.Sizable
            SetIniData(GetIniPath, .Name, "Width", CStr(.Width))
            SetIniData(GetIniPath, .Name, "Height", CStr(.Height))
            SetIniData(GetIniPath, .Name, "Left", CStr(.Left))
            SetIniData(GetIniPath, .Name, "Top", CStr(.Top))
        End With
    End Sub

End Module
