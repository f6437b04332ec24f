''' <summary>
''' Static table; all edition text is set in the designer and resources.
''' </summary>
Public Class MyControlLicenseComparison

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
