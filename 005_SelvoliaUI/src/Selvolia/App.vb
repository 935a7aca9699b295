' Entry point that runs the message loop and holds the shared Configuration.
Imports Selvolia.UI
#Region " Imports "

Imports Selvolia.UI.Forms

#End Region

Namespace Global.Selvolia
Module App
    <STAThread()> _
    Public Sub Main()
        System.Windows.Forms.Application.Run(New ApplicationContext)
    End Sub

    Public Configuration As Configuration
End Module
End Namespace
