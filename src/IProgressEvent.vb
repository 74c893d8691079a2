' Progress reports travel from any implementer of IProgressEvent to listeners as ProgressArgs,
' whose percentage setter clamps the value before storing it.
Public Class ProgressArgs
    Inherits EventArgs
    Private m_TextMessage As String = ""
    Private m_PercentDone As Int32 = 0

    ''' <summary>
    ''' Assigns through the properties rather than the fields so the value is clamped here too, e.g.
    ''' 150 stores 100; a thrown exception is traced and swallowed, leaving the field defaults.
    ''' </summary>
    Public Sub New(ByVal str As String, ByVal value As Int32)
        Try
            Me.TextMessage = str
            Me.PercentDone = value
        Catch e As Exception
            Trace.WriteLine(e.ToString())
        End Try
    End Sub
    Public Property TextMessage() As String
        Get
            Return m_TextMessage
        End Get
        Set(ByVal Value As String)
            m_TextMessage = Value
        End Set
    End Property
    Public Property PercentDone() As Int32
        Get
            Return m_PercentDone
        End Get
        Set(ByVal Value As Int32)
            ' Out-of-range input is clamped rather than rejected, so -7 is stored as 0.
            If (Value < 0) Then
                m_PercentDone = 0
            ElseIf (Value > 100) Then
                m_PercentDone = 100
            Else
                m_PercentDone = Value
            End If
        End Set
    End Property
End Class

Public Interface IProgressEvent
    Event ProgressMade(ByVal sender As Object, ByVal e As ProgressArgs)
End Interface
