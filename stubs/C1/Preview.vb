' Stand-ins for the ComponentOne print documents, previews and reports: a plain renderer.
Namespace C1.C1Preview
    Public Class C1PrintDocument
        Inherits System.ComponentModel.Component
    End Class
    Public Class RenderTable
    End Class
End Namespace
Namespace C1.Win.C1Preview
    Public Class C1PrintPreviewControl
        Inherits UserControl
    End Class
End Namespace
Namespace C1.Win.FlexReport
    Public Class C1FlexReport
        Inherits System.ComponentModel.Component
    End Class
End Namespace
Namespace C1.Win.FlexViewer
    Public Class C1FlexViewer
        Inherits UserControl
    End Class
End Namespace
