Imports System.Net

Public Class TimeoutWebClient
    Inherits WebClient

    Private m_Timeout As Integer

    ''' <summary>
    ''' Milliseconds; it is read whenever a request is created, so a change affects only later
    ''' requests.
    ''' </summary>
    Public Property Timeout As Integer
        Get
            Return m_Timeout
        End Get
        Set(ByVal value As Integer)
            m_Timeout = value
        End Set
    End Property

    Public Sub New()
        ' Default is 60000 ms, i.e. 60 seconds.
        Timeout = 60000
    End Sub
    Public Sub New(ByVal timeoutMs As Integer)
        Me.Timeout = timeoutMs
    End Sub
    Protected Overrides Function GetWebRequest(ByVal address As Uri) As WebRequest
        Dim result = MyBase.GetWebRequest(address)
        ' Applies the timeout to every request the client builds; -1 means no limit, and other
        ' negative values are rejected by WebRequest.
        result.Timeout = Me.Timeout
        Return result
    End Function
End Class
