' Stand-ins for the ComponentOne input, sizer, list, spell-check and editor controls.
Namespace C1.Win.C1Input
    Public Class C1TextBox
        Inherits TextBox
    End Class
    Public Class C1NumericEdit
        Inherits TextBox
    End Class
    Public Class C1DateEdit
        Inherits TextBox
    End Class
End Namespace
Namespace C1.Win.C1Sizer
    Public Class C1SizerLight
        Inherits System.ComponentModel.Component
    End Class
End Namespace
Namespace C1.Win.C1List
    Public Class C1Combo
        Inherits ComboBox
    End Class
    Public Class C1List
        Inherits ListBox
    End Class
End Namespace
Namespace C1.Win.C1SpellChecker
    Public Class C1SpellChecker
        Inherits System.ComponentModel.Component
    End Class
End Namespace
Namespace C1.Win.C1Editor
    Public Class C1Editor
        Inherits RichTextBox
    End Class
End Namespace
Namespace C1.Win.C1Editor.ToolStrips
    Public Class C1EditorToolStripStyle
        Inherits ToolStrip
        Public Sub New()
            MyBase.New()
        End Sub
    End Class
End Namespace
