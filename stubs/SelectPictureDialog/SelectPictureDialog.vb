' Stand-in for the Windows Mobile SDK's picture picker, which can't be had here: only what Schultafel
' calls (Filter, ShowDialog, FileName), handed on to the desktop OpenFileDialog so the user really picks a file.
Public Class SelectPictureDialog

    Private dialog As New System.Windows.Forms.OpenFileDialog

    Public Property Filter() As String
        Get
            Return dialog.Filter
        End Get
        Set(ByVal value As String)
            dialog.Filter = value
        End Set
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return dialog.FileName
        End Get
    End Property

    Public Function ShowDialog() As System.Windows.Forms.DialogResult
        Return dialog.ShowDialog()
    End Function

End Class
