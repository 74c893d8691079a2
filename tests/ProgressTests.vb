' xUnit tests check that ProgressArgs keeps its message and clamps percent into 0 to 100, and that
' raising the class's event reaches a handler added through IProgressEvent.
Imports Xunit

Public Class ProgressTests
    Implements IProgressEvent
    Public Event ProgressMade(ByVal sender As Object, ByVal e As ProgressArgs) Implements IProgressEvent.ProgressMade

    <Fact>
    Public Sub ProgressArgsKeepsMessageAndClampsPercent()
        Dim args As New ProgressArgs("low", -7)
        Assert.Equal("low", args.TextMessage)
        Assert.Equal(0, args.PercentDone)
        args.PercentDone = 150
        Assert.Equal(100, args.PercentDone)
    End Sub

    <Fact>
    Public Sub ProgressMadeReachesListener()
        Dim source As IProgressEvent = Me
        Dim got As ProgressArgs = Nothing
        ' Subscribing through the interface shows that the Implements clause links both events.
        AddHandler source.ProgressMade, Sub(s, e) If s Is Me Then got = e
        Dim sent As New ProgressArgs("half", 50)
        RaiseEvent ProgressMade(Me, sent)
        Assert.Same(sent, got)
    End Sub
End Class
