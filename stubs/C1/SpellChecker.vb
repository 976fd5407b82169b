' Stand-in for the ComponentOne C1SpellChecker (C1.Win.C1SpellChecker). No spelling dictionary can
' be had here, so this is a plain stand-in: it records which controls have live spell checking
' turned on and checks nothing, so that the screens that turn it on run as they are.
Namespace C1.Win.C1SpellChecker

    Public Class C1SpellChecker
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _active As New HashSet(Of Object)

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Turns live spell checking of a text control on or off.</summary>
        Public Sub SetActiveSpellChecking(control As Control, active As Boolean)
            If control Is Nothing Then Return
            If active Then _active.Add(control) Else _active.Remove(control)
        End Sub

        ''' <summary>The same for an editor, given with the editor object it exposes.</summary>
        Public Sub SetActiveSpellChecking(control As Control, editor As Object, active As Boolean)
            SetActiveSpellChecking(control, active)
        End Sub

        Public Function GetActiveSpellChecking(control As Control) As Boolean
            Return control IsNot Nothing AndAlso _active.Contains(control)
        End Function
    End Class

End Namespace
