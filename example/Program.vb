''' <summary>
''' Worker.Run raises three progress events in order, and the WithEvents field lets Report's Handles
''' clause print each message and percent to the console.
''' </summary>
Public Class Worker
    Implements IProgressEvent
    Public Event ProgressMade(ByVal sender As Object, ByVal e As ProgressArgs) Implements IProgressEvent.ProgressMade

    Public Sub Run()
        RaiseEvent ProgressMade(Me, New ProgressArgs("Reading", 30))
        RaiseEvent ProgressMade(Me, New ProgressArgs("Writing", 80))
        ' 120 is above 100; the ProgressArgs tests expect it to read back as 100.
        RaiseEvent ProgressMade(Me, New ProgressArgs("Done", 120))
    End Sub
End Class

Module Program
    Private WithEvents Work As New Worker

    Private Sub Report(ByVal sender As Object, ByVal e As ProgressArgs) Handles Work.ProgressMade
        Console.WriteLine(e.TextMessage & ": " & e.PercentDone & "%")
    End Sub

    Sub Main()
        Work.Run()
    End Sub
End Module
