' Stand-in for the ComponentOne C1SizerLight (C1.Win.C1Sizer): once auto-resize is set on a form,
' every control on it keeps its bounds (and, with ResizeFonts, its font size) in proportion to
' the form's client size as it was when the form loaded.
Namespace C1.Win.C1Sizer

    Public Class C1SizerLight
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private Class Layout
            Public Base As Size
            Public Bounds As New Dictionary(Of Control, Rectangle)
            Public Fonts As New Dictionary(Of Control, Font)
        End Class

        Private ReadOnly _forms As New Dictionary(Of Form, Layout)
        Private _busy As Boolean

        ''' <summary>Scales the fonts as well as the bounds.</summary>
        Public Property ResizeFonts As Boolean = True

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

        Public Function GetAutoResize(form As Form) As Boolean
            Return form IsNot Nothing AndAlso _forms.ContainsKey(form)
        End Function

        ''' <summary>Turns proportional resizing of the form's controls on or off. The form's layout
        ''' is taken as the base when it loads (or now, if it is already shown).</summary>
        Public Sub SetAutoResize(form As Form, autoResize As Boolean)
            If form Is Nothing Then Return
            If autoResize Then
                If _forms.ContainsKey(form) Then Return
                _forms(form) = Nothing
                AddHandler form.Load, AddressOf FormLoad
                AddHandler form.Resize, AddressOf FormResize
                AddHandler form.Disposed, AddressOf FormDisposed
                If form.IsHandleCreated Then TakeBase(form)
            ElseIf _forms.ContainsKey(form) Then
                _forms.Remove(form)
                RemoveHandler form.Load, AddressOf FormLoad
                RemoveHandler form.Resize, AddressOf FormResize
                RemoveHandler form.Disposed, AddressOf FormDisposed
            End If
        End Sub

        Private Sub TakeBase(form As Form)
            Dim l As New Layout With {.Base = form.ClientSize}
            Record(form, l)
            _forms(form) = l
        End Sub

        Private Sub Record(parent As Control, l As Layout)
            For Each c As Control In parent.Controls
                If Not l.Bounds.ContainsKey(c) Then
                    l.Bounds(c) = c.Bounds
                    l.Fonts(c) = c.Font
                End If
                ' The inside of user controls and of controls built from parts lays itself out.
                If Not TypeOf c Is UserControl AndAlso Not TypeOf c Is TextBoxBase AndAlso
                   Not TypeOf c Is DataGridView AndAlso Not TypeOf c Is UpDownBase Then
                    Record(c, l)
                End If
            Next
        End Sub

        Private Sub FormLoad(sender As Object, e As EventArgs)
            Dim f As Form = DirectCast(sender, Form)
            If _forms.ContainsKey(f) AndAlso _forms(f) Is Nothing Then TakeBase(f)
        End Sub

        Private Sub FormDisposed(sender As Object, e As EventArgs)
            SetAutoResize(DirectCast(sender, Form), False)
        End Sub

        Private Sub FormResize(sender As Object, e As EventArgs)
            Dim f As Form = DirectCast(sender, Form)
            Dim l As Layout = Nothing
            If _busy OrElse Not _forms.TryGetValue(f, l) OrElse l Is Nothing Then Return
            If f.WindowState = FormWindowState.Minimized Then Return
            If l.Base.Width <= 0 OrElse l.Base.Height <= 0 Then Return
            Dim fx As Double = f.ClientSize.Width / l.Base.Width
            Dim fy As Double = f.ClientSize.Height / l.Base.Height
            If fx <= 0 OrElse fy <= 0 Then Return
            _busy = True
            f.SuspendLayout()
            Try
                ' Controls added after the base was taken are taken at the current scale.
                Dim known As New HashSet(Of Control)(l.Bounds.Keys)
                Dim fresh As New Layout()
                Record(f, fresh)
                For Each c As Control In fresh.Bounds.Keys
                    If Not known.Contains(c) Then
                        Dim r As Rectangle = c.Bounds
                        l.Bounds(c) = New Rectangle(CInt(r.X / fx), CInt(r.Y / fy), CInt(r.Width / fx), CInt(r.Height / fy))
                        l.Fonts(c) = c.Font
                    End If
                Next
                Scale(f, l, fx, fy)
            Finally
                f.ResumeLayout(True)
                _busy = False
            End Try
        End Sub

        Private Sub Scale(parent As Control, l As Layout, fx As Double, fy As Double)
            For Each c As Control In parent.Controls
                Dim r As Rectangle
                If l.Bounds.TryGetValue(c, r) Then
                    If c.Dock = DockStyle.None Then
                        c.SetBounds(CInt(r.X * fx), CInt(r.Y * fy), CInt(r.Width * fx), CInt(r.Height * fy))
                    End If
                    Dim bf As Font = Nothing
                    If ResizeFonts AndAlso l.Fonts.TryGetValue(c, bf) AndAlso bf IsNot Nothing Then
                        Dim sz As Single = CSng(bf.Size * Math.Min(fx, fy))
                        If sz < 1 Then sz = 1
                        If Math.Abs(c.Font.Size - sz) > 0.1 Then c.Font = New Font(bf.FontFamily, sz, bf.Style, bf.Unit)
                    End If
                    Scale(c, l, fx, fy)
                End If
            Next
        End Sub
    End Class

End Namespace
