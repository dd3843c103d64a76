' Form that adds one bit to its window class style whenever Windows creates its handle.
Imports System.Windows.Forms

Public Class ProgressDialogForm
    Inherits Form


    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Or keeps every base class style and only sets this bit.
            cp.ClassStyle = cp.ClassStyle Or &H200

            Return cp
        End Get
    End Property

End Class
