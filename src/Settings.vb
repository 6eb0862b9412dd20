' Keeps string settings as name/value rows in an XML file beside the application executable, with
' the table schema written into the file. The constructor creates that file holding an empty
' "settings" table when it is absent. SetValue and GetValue each reload the whole file on every
' call, and SetValue writes it back after adding or updating a row. Exists reports whether
' GetValue succeeds.
Imports System.IO

Public Class Settings
    Implements IDisposable

    ''' <summary>
    ''' Starts True and is cleared only when the constructor completes; no member shown reads it.
    ''' </summary>
    Private m_blnDisposed As Boolean = True

    Public Sub New()
        Try
            ' An existing file is left as it is, so stored values survive a new instance.
            If File.Exists(FilePathAndName) = False Then
                Dim objDataSet As New DataSet
                Dim objDataTable As New DataTable("settings")

                objDataTable.Columns.Add("settingname")
                objDataTable.Columns.Add("value")
                objDataSet.Tables.Add(objDataTable)
                objDataSet.WriteXml( _
                     FilePathAndName, _
                      XmlWriteMode.WriteSchema)
                If objDataTable IsNot Nothing Then
                    objDataTable.Dispose()
                End If
                objDataSet.Dispose()
            End If
            m_blnDisposed = False
        Catch ex As Exception
            ' Marks the instance disposed before rethrowing; only the inner message is kept, not
            ' the original exception.
            Me.Dispose()
            Throw New Exception( _
            "Error in constructor: " & ex.Message)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_blnDisposed = True
    End Sub

    Public ReadOnly Property FilePathAndName() As String
        Get
            ' The ".config" suffix is appended after combining, giving "ModuleDiagG2.config"
            ' inside the startup folder.
            Return (Path.Combine( _
            Application.StartupPath, _
            "ModuleDiagG2") & ".config")
        End Get
    End Property

    Public Function Exists(ByVal paramStrSettingName As String) As Boolean
        Try
            ' Any exception from GetValue, including an empty name or an unreadable file, makes
            ' this return False.
            Exists = True
            GetValue(paramStrSettingName)
        Catch
            Exists = False
        End Try
    End Function

    Public Sub SetValue(ByVal paramStrSettingName As String, _
                    ByVal paramStrValue As String)
        If paramStrSettingName = "" Then
            Throw New Exception( _
            "Setting name cannot be an empty string.")
        Else
            Dim objDataSet As New DataSet
            objDataSet.ReadXml(FilePathAndName, XmlReadMode.ReadSchema)
            Dim intIndex As Integer
            With objDataSet.Tables("settings")
                ' Linear scan that stops at the first matching name, so with duplicate names only
                ' the first row is updated.
                While intIndex < .Rows.Count
                    If DirectCast(.Rows(intIndex).Item("settingname"), String) = _
                            paramStrSettingName Then
                        Exit While
                    End If
                    intIndex += 1
                End While
                If intIndex = .Rows.Count Then
                    .Rows.Add(New String() {paramStrSettingName, ""})
                End If
                .Rows(intIndex).Item("value") = paramStrValue
                objDataSet.WriteXml( _
                    FilePathAndName, XmlWriteMode.WriteSchema)
                .Dispose()
            End With
            objDataSet.Dispose()
        End If
    End Sub

    Public Function GetValue(ByVal paramStrSettingName As String) As String
        If paramStrSettingName = "" Then
            Throw New Exception( _
            "Setting name cannot be an empty string.")
        Else
            Dim objDataSet As New DataSet
            objDataSet.ReadXml(FilePathAndName, XmlReadMode.ReadSchema)
            Dim intIndex As Integer
            With objDataSet.Tables("settings")
                While intIndex < .Rows.Count
                    If CStr(.Rows(intIndex).Item("settingname")) = _
                            paramStrSettingName Then
                        ' Returns the value of the first row whose name matches.
                        GetValue = CStr(.Rows(intIndex).Item("value"))
                        Exit While
                    End If
                    intIndex += 1
                End While
                ' An empty table also lands here: Count 0 and intIndex 0, so the lookup throws.
                If intIndex = .Rows.Count Then
                    Throw New Exception( _
                    "Setting '" & _
                    paramStrSettingName & _
                    "' not found.")
                End If
            End With
        End If
    End Function

End Class
