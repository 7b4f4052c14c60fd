' Stand-in for ComponentOne's C1.Win.C1Sizer.C1SizerLight (not served by any registry): while enabled,
' resizing the form moves and sizes its controls in proportion.
Imports System.ComponentModel

Namespace C1.Win.C1Sizer

    Public Class C1SizerLight
        Inherits Component
        Implements ISupportInitialize

        Private mForm As Form
        Private mEnabled As Boolean
        Private mBaseSize As Size
        Private mBounds As New Dictionary(Of Control, Rectangle)

        ''' <summary>
        ''' ResizeFonts is stored here but never read, so fonts keep their size when the form is
        ''' resized, whereas the C1SizerLight component scales fonts along with the controls when it
        ''' is set.
        ''' </summary>
        Public Property ResizeFonts As Boolean

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Names the form whose controls are kept in proportion.</summary>
        Public Sub SetAutoResize(ByVal ctl As Control, ByVal pbAutoResize As Boolean)
            mForm = If(TryCast(ctl, Form), ctl.FindForm())
            AddHandler mForm.Resize, AddressOf Form_Resize
        End Sub

        ''' <summary>Turning it on takes the present layout as the one to keep in proportion.</summary>
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                If Not value OrElse mForm Is Nothing Then Exit Property
                mBaseSize = mForm.ClientSize
                mBounds.Clear()
                Remember(mForm)
            End Set
        End Property

        Private Sub Remember(ByVal parent As Control)
            For Each ctl As Control In parent.Controls
                mBounds(ctl) = ctl.Bounds
                Remember(ctl)
            Next
        End Sub

        Private Sub Form_Resize(sender As Object, e As EventArgs)
            If Not mEnabled OrElse mBaseSize.Width = 0 OrElse mBaseSize.Height = 0 Then Exit Sub
            Dim dX As Double = mForm.ClientSize.Width / mBaseSize.Width
            Dim dY As Double = mForm.ClientSize.Height / mBaseSize.Height
            For Each kv As KeyValuePair(Of Control, Rectangle) In mBounds
                kv.Key.Bounds = New Rectangle(CInt(kv.Value.X * dX), CInt(kv.Value.Y * dY), _
                                              CInt(kv.Value.Width * dX), CInt(kv.Value.Height * dY))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
