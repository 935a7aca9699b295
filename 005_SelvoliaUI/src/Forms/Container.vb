Option Explicit On
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Selvolia.UI.Controls.Preview

Namespace Forms
''' <summary>
''' Borderless host form; skin is set by the designer's DefaultLookAndFeel.
''' </summary>
Public Class Container

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

End Class
End Namespace
