''' <summary>
''' Holds the one shared main program object and starts it when Start is called.
''' </summary>
Public Class MyCode

    Public Shared Main As New ClassMainPrg

    '-----------------------------------------------------------------------------------
    'Programs Start
    '-----------------------------------------------------------------------------------
    Public Shared Sub Start()
        Main.Start()
    End Sub

End Class
