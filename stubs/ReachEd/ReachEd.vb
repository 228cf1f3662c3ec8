'Stand-in for ReachEd, the level editor that CalsaVel sends textures to: not the editor, only its
'side of the hand-over. Started by hand before CalsaVel, in CalsaVel's folder (the argument, or
'the current folder), it asks for a texture by making the folder Temp\Del, and reports each
'TKserw.rdt that CalsaVel writes (the texture's name and its image) until it is stopped.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Module ReachEd

    Sub Main(ByVal strArgs() As String)
        Dim strDir As String = If(strArgs.Length > 0, strArgs(0), Directory.GetCurrentDirectory)
        Dim strRequest As String = Path.Combine(strDir, "Temp", "Del")
        Dim strData As String = Path.Combine(strDir, "TKserw.rdt")
        Directory.CreateDirectory(strRequest)
        Console.WriteLine("ReachEd stand-in: waiting for a texture in " & strDir)
        Do
            If File.Exists(strData) Then
                Threading.Thread.Sleep(500)
                Dim objData As Object()
                Using fsData As New FileStream(strData, FileMode.Open, FileAccess.Read)
                    objData = CType(New BinaryFormatter().Deserialize(fsData), Object())
                End Using
                File.Delete(strData)
                Console.WriteLine("ReachEd stand-in: received texture '" & objData(0) & "' of " & CType(objData(1), Drawing.Image).Size.ToString)
                Directory.CreateDirectory(strRequest)
            End If
            Threading.Thread.Sleep(200)
        Loop
    End Sub

End Module
