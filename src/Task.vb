''' <summary>
''' Keeps a task's id, description and running total of seconds, which the constructor and ResetTime
''' set to zero and AddTime increases. Negative input to AddTime, or a negative total when TotalTime
''' is read, shows a message box and then throws.
''' </summary>
Public Class Task
    Private m_TotalInSecs As Integer
    Private m_Id As Integer
    Private m_Description As String

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    Public ReadOnly Property TotalTime() As Integer
        Get
            ' Zero is a valid total, so a new or reset task reads as 0.
            If m_TotalInSecs >= 0 Then
                Return m_TotalInSecs
            Else
                ' The message box appears before the throw, so the user sees it even if the caller
                ' catches the exception.
                MsgBox("sorry - an error has occurred - property TotalTime is -ve - current total is " & m_TotalInSecs.ToString)
                Throw New Exception("sorry - an error has occurred - property TotalTime is -ve - current total is " & m_TotalInSecs.ToString)
            End If
        End Get
    End Property

    Public Sub New(ByVal id As Integer, ByVal desc As String)
        m_Id = id
        m_Description = desc
        m_TotalInSecs = 0
    End Sub

    Public Sub AddTime(ByVal secs As Integer)
        ' Adding zero is accepted and leaves the total unchanged.
        If secs >= 0 Then
            m_TotalInSecs += secs
        Else
            MsgBox("sorry - an error has occurred - function AddTime - tried to add -ve seconds - " & secs.ToString & " seconds to current total " & m_TotalInSecs.ToString)
            Throw New Exception("sorry - an error has occurred - function AddTime - tried to add -ve seconds -  " & secs.ToString & " seconds to current total " & m_TotalInSecs.ToString)
        End If
    End Sub

    Public Sub ResetTime()
        m_TotalInSecs = 0
    End Sub

End Class
