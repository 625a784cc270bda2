''' <summary>
''' Only size and icon are set here, so this window opens with no controls of its own.
''' </summary>
Public Class frmText

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
