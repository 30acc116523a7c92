''' <summary>
''' Class whose constructor does nothing but call InitializeComponent.
''' </summary>
Friend Class HiddenToolWindow

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
