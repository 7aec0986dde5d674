''' <summary>
''' Swallows ArgumentOutOfRangeException raised while the base ListView handles destruction of its
''' window handle, so that error never propagates.
''' </summary>
Public Class OurListView
    Inherits ListView

    Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)
        Try
            MyBase.OnHandleDestroyed(e)
        Catch ex As ArgumentOutOfRangeException
            ' This .NET 1.1 runtime was apparently fixed in 2.0
            ' http://stackoverflow.com/questions/36614/listview-always-throws-argumentoutofrangeexception-when-destroyed
        End Try
    End Sub
End Class
