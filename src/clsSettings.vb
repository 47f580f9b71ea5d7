Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Reflection
Imports System

''' <summary>
''' Stored as XML by XmlSerializer, which needs the public parameterless constructor and writes
''' every public field under its own name, so renaming a field loses that value from existing
''' files.
''' </summary>
<Serializable()> _
Public Class clsSettings

#Region " GET/SET" 'GET/SET        

    '---For Database Connection Setting---
    Public ConnectionString As String = "Data Source = \My Documents\RSTS\RSTS.sdf"
    Public DatabaseDirectory As String = "\My Documents\RSTS\"
    Public DatabaseFile As String = "My Documents\RSTS\RSTS.sdf"

    '--For Location Setting--
    Public LocationGUID As Guid = Guid.Empty
    Public LocationName As String = ""
    Public LocationCode As String = ""
    Public IsManufactory As Boolean = False
    Public TransferOutToLocationName As String = ""
    Public TransferOutToLocationGuid As Guid
    Public TransferOutDeliveryNo As String = ""
    Public TransferOutConditionGuid As Guid

    Public TransferInDeliveryNo As String = ""
    Public TransferInConditionGuid As Guid

    '--For manufacture--
    Public ManufactureGrade As String = ""
#End Region

#Region " SAVE/LOAD"
    ' This method is a member of the class, uses internal definitions
    Public Sub SaveSettings()
        ' Any failure is caught and ignored, so callers cannot tell whether the file was
        ' written.
        Try
            Dim fInfo As New FileInfo(SettingsFile)
            If Not fInfo.Directory.Exists Then fInfo.Directory.Create()

            ' FileMode.Create empties an existing file first, so a failure part-way leaves it
            ' incomplete and the next load returns defaults.
            Using fs As New FileStream(fInfo.FullName, FileMode.Create)
                ' Create XML serializer
                Dim xs As New XmlSerializer(GetType(clsSettings))
                ' Serialize this instance of the Data class to the file
                xs.Serialize(fs, Me)
                fs.Flush()
                fs.Close()
            End Using
        Catch
        End Try
    End Sub

    ' This method is shared, does not need an object reference
    Public Shared Sub SaveSettings(ByVal objSettings As clsSettings)
        ' Same steps as the instance overload, but writes objSettings instead of this
        ' instance.
        Try
            Dim fInfo As New FileInfo(SettingsFile)
            If Not fInfo.Directory.Exists Then fInfo.Directory.Create()

            Using fs As New FileStream(fInfo.FullName, FileMode.Create)
                ' Create XML serializer
                Dim xs As New XmlSerializer(GetType(clsSettings))
                ' Serialize this instance of the Data class to the file
                xs.Serialize(fs, objSettings)
                fs.Flush()
                fs.Close()
            End Using
        Catch
        End Try
    End Sub

    ' This method is a member of the class, uses internal definitions
    Public Sub SaveSettings(ByVal strPath As String)
        ' An empty or invalid strPath fails inside the Try, and nothing is saved.
        Try
            Dim fInfo As New FileInfo(strPath)
            If Not fInfo.Directory.Exists Then fInfo.Directory.Create()

            Using fs As New FileStream(fInfo.FullName, FileMode.Create)
                ' Create XML serializer
                Dim xs As New XmlSerializer(GetType(clsSettings))
                ' Serialize this instance of the Data class to the file
                xs.Serialize(fs, Me)
                fs.Flush()
                fs.Close()
            End Using
        Catch
        End Try
    End Sub

    ' This method is shared, does not need an object reference
    Public Shared Sub SaveSettings(ByVal objSettings As clsSettings, ByVal strPath As String)
        Try
            Dim fInfo As New FileInfo(strPath)
            If Not fInfo.Directory.Exists Then fInfo.Directory.Create()

            Using fs As New FileStream(fInfo.FullName, FileMode.Create)
                ' Create XML serializer
                Dim xs As New XmlSerializer(GetType(clsSettings))
                ' Serialize this instance of the Data class to the file
                xs.Serialize(fs, objSettings)
                fs.Flush()
                fs.Close()
            End Using
        Catch
        End Try
    End Sub

    ' This method is shared, does not need an object reference
    Public Shared Function LoadSettings() As clsSettings
        ' Never returns Nothing: a missing file, unreadable XML or any other error yields a
        ' fresh instance with the initial values.
        Try
            Dim fInfo As New FileInfo(SettingsFile)
            If Not fInfo.Directory.Exists Then fInfo.Directory.Create()

            If fInfo.Exists Then
                Using fs As New FileStream(fInfo.FullName, FileMode.Open)
                    Dim xs As New XmlSerializer(GetType(clsSettings))
                    LoadSettings = DirectCast(xs.Deserialize(fs), clsSettings)
                    fs.Close()
                End Using
            Else
                LoadSettings = New clsSettings
            End If
        Catch ex As Exception
            LoadSettings = New clsSettings
        End Try

    End Function

    ' This method is shared, does not need an object reference
    Public Shared Function LoadSettings(ByVal strPath As String) As clsSettings
        Try
            ' A missing directory is created even though only a read is wanted, and defaults
            ' are then returned.
            Dim fInfo As New FileInfo(strPath)
            If Not fInfo.Directory.Exists Then fInfo.Directory.Create()

            If fInfo.Exists Then
                Using fs As New FileStream(fInfo.FullName, FileMode.Open)
                    Dim xs As New XmlSerializer(GetType(clsSettings))
                    LoadSettings = DirectCast(xs.Deserialize(fs), clsSettings)
                    fs.Close()
                End Using
            Else
                LoadSettings = New clsSettings
            End If
        Catch
            LoadSettings = New clsSettings
        End Try

    End Function
#End Region

#Region " PATHS "
    ' Private methods are just that, they cannot be seen outside this class
    Private Function GetFilePath(ByVal strXmlFileName As String) As String
        Dim strFilePath As String = ""
        Dim strFullFilePath As String = ""
        ' Builds the same folder as SettingsFile, joined with a backslash.
        strFilePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
        strFullFilePath = strFilePath & "\" & strXmlFileName
        Return strFullFilePath
    End Function

#End Region
    Public Shared ReadOnly Property SettingsFile() As String
        Get
            Dim strFilePath As String = ""
            Dim strFullFilePath As String = ""
            ' Module 0 of the executing assembly is the program file, so AppSettings.xml sits
            ' in the program's own folder.
            strFilePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
            strFullFilePath = strFilePath & "\" & gAppSettingFileName
            Return strFullFilePath
        End Get
    End Property
End Class
