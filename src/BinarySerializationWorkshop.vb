Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Saves and restores the program's objects (settings, skins, shortcuts, undo states, .slc files)
''' with the BinaryFormatter.
''' </summary>
Public Class BinarySerializationWorkshop

    'Writes objData to strPath & strExt
    Public Sub Serialize(ByVal strPath As String, ByVal objData As Object, ByVal strExt As String)
        Using fsFile As New FileStream(strPath & strExt, FileMode.Create)
            Dim bfFormatter As New BinaryFormatter
            bfFormatter.Serialize(fsFile, objData)
        End Using
    End Sub

    'Replaces objData with what strPath holds; a missing or bad file throws
    Public Sub Deserialize(ByVal strPath As String, ByRef objData As Object)
        Using fsFile As New FileStream(strPath, FileMode.Open, FileAccess.Read)
            Dim bfFormatter As New BinaryFormatter
            objData = bfFormatter.Deserialize(fsFile)
        End Using
    End Sub

End Class
