' Stands in for System.Diagnostics.Process.Start(fileName) under Mono. Mono 6.8 finds the desktop's
' opener (xdg-open) on PATH for a URL, a mailto: address or a document, but never runs it, and throws
' Win32Exception (mono/mono#19836). The program's unqualified Process.Start calls reach this class in
' its root namespace, which hands the target to xdg-open itself, as Windows hands it to the program
' associated with it.
Public Class Process
    Inherits System.Diagnostics.Process

    Public Shared Shadows Function Start(ByVal fileName As String) As Process
        Dim Opener As New Process
        ' The program builds its folders with "\", which MONO_IOMAP maps only inside Mono.
        If System.IO.File.Exists(fileName) Then fileName = System.IO.Path.GetFullPath(fileName.Replace("\"c, "/"c))
        Opener.StartInfo.FileName = "xdg-open"
        Opener.StartInfo.Arguments = """" & fileName & """"
        Opener.StartInfo.UseShellExecute = False
        ' Shadows hides the base's instance Start() too; it is reached through the base type.
        DirectCast(Opener, System.Diagnostics.Process).Start()
        Return Opener
    End Function
End Class
