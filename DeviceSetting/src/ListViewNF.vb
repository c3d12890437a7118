''' <summary>
''' The device lists of frmMain: a ListView drawn through a back buffer, so rows that the update
''' timer rewrites do not flicker. Its events are the ListView's own.
''' </summary>
Public Class ListViewNF
    Inherits ListView

    Public Sub New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        Me.DoubleBuffered = True
    End Sub
End Class
