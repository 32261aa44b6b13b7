Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.AccessControl

Public Module GlobalFunctions
    ''' <summary>
    ''' Deep copy through serialization: the object and everything it holds must be Serializable.
    ''' </summary>
    Public Function CloneObject(Of T)(ByVal Obj As T) As T
        Using ms As New MemoryStream
            Dim bf As New BinaryFormatter
            bf.Serialize(ms, Obj)
            ms.Position = 0
            Return CType(bf.Deserialize(ms), T)
        End Using
    End Function

    ''' <summary>
    ''' Adds an access rule for Account to the folder. Where the platform has no Windows access
    ''' lists (mono), the folder is left as it is.
    ''' </summary>
    Public Sub AddDirectorySecurity(ByVal FolderName As String, ByVal Account As String, ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)
        Dim dInfo As New DirectoryInfo(FolderName)
        Try
            Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()
            dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))
            dInfo.SetAccessControl(dSecurity)
        Catch ex As Exception When TypeOf ex Is PlatformNotSupportedException OrElse TypeOf ex Is NotImplementedException
        End Try
    End Sub
End Module
