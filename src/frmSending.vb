''' <summary>
''' Shown while the files are sent; lblEvent tells the file and its progress. It does not take the
''' focus, so F1 and F3 still reach the main window.
''' </summary>
Public Class frmSending

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property
End Class
