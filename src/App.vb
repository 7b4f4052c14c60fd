' Shared read-only properties report the running program's folder, assembly name, version, title
' and executable write time, and check for another running copy; a small exception type carries a
' reason message.
Imports System.IO.FileInfo

Friend Class App

    Public Shared ReadOnly Property Path() As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Shared ReadOnly Property EXEName() As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    Public Shared ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    Public Shared ReadOnly Property Title() As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property

    Public Shared ReadOnly Property UpdateDate() As String
        Get
            ' Assumes the executable is named after the assembly with an ".exe" suffix in the
            ' startup folder.
            Dim EXEFullName As String = Path & "\" & EXEName & ".exe"
            Dim fInfo As New IO.FileInfo(EXEFullName)

            ' Uses a 24-hour clock with zero-padded fields, so the text sorts in time order.
            Return Format(fInfo.LastWriteTime, "yyyy-MM-dd HH:mm:ss")
        End Get
    End Property

    Public Shared ReadOnly Property PrevInstance() As Boolean
        Get
            Dim PrcName As String = App.EXEName

            ' The current process always matches its own name, so more than one match means
            ' another instance is running.
            If Process.GetProcessesByName(PrcName).Length > 1 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

End Class

Class CommException
    Inherits ApplicationException
    Public Sub New(ByVal Reason As String)
        MyBase.New(Reason)
    End Sub
End Class
