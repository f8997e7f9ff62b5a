Option Explicit On

Namespace TORDAREX
Friend NotInheritable Class Program

    ''' <summary>
    ''' Private constructor, since the class only holds the shared entry point.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main()

        ' Both settings must come before the first window is created.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(My.Forms.Form1)
    End Sub

End Class
End Namespace
