' Reads a Windows shortcut file through the Script Host shell and returns its target path.
Imports IWshRuntimeLibrary

Module Shortcut

    Public Function getShortcutPath(iPath) As String

        Dim docShortcut As IWshShortcut = CType(New WshShell().CreateShortcut(iPath), IWshShortcut)
        Return docShortcut.TargetPath

    End Function

End Module
