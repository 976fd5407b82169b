' Stand-in for the ComponentOne C1TrueDBGrid, on DataGridView.
Namespace C1.Win.C1TrueDBGrid
    Public Class FormatTextEventArgs
        Inherits EventArgs
    End Class
    Public Class FilterEventArgs
        Inherits EventArgs
    End Class
    Public Class ColResizeEventArgs
        Inherits EventArgs
    End Class
    Public Class ColMoveEventArgs
        Inherits EventArgs
    End Class
    Public Class RowColChangeEventArgs
        Inherits EventArgs
    End Class
    Public Class FetchCellStyleEventArgs
        Inherits EventArgs
    End Class
    Public Class BeforeColUpdateEventArgs
        Inherits EventArgs
    End Class
    Public Class ErrorEventArgs
        Inherits EventArgs
    End Class
    Public Class ColEventArgs
        Inherits EventArgs
    End Class
    Public Class BeforeColEditEventArgs
        Inherits EventArgs
    End Class
    Public Class C1TrueDBGrid
        Inherits DataGridView
        Public Event FormatText As EventHandler(Of FormatTextEventArgs)
        Public Event AfterFilter As EventHandler(Of FilterEventArgs)
        Public Event AfterSort As EventHandler(Of FilterEventArgs)
        Public Event AfterColUpdate As EventHandler(Of ColEventArgs)
        Public Event BeforeColEdit As EventHandler(Of BeforeColEditEventArgs)
        Public Event BeforeColUpdate As EventHandler(Of BeforeColUpdateEventArgs)
        Public Event ColMove As EventHandler(Of ColMoveEventArgs)
        Public Event ColResize As EventHandler(Of ColResizeEventArgs)
        Public Shadows Event [Error] As EventHandler(Of ErrorEventArgs)
        Public Event FetchCellStyle As EventHandler(Of FetchCellStyleEventArgs)
        Public Event RowColChange As EventHandler(Of RowColChangeEventArgs)
        Public Event SelChange As EventHandler(Of System.ComponentModel.CancelEventArgs)
    End Class
End Namespace
