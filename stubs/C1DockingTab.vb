' Stand-in for ComponentOne's C1.Win.C1Command.C1DockingTab and C1DockingTabPage (not served by any
' registry): a plain TabControl whose pages can hide their tabs, with the designer's style settings kept.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        Office2003
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Private mPages As New List(Of C1DockingTabPage)

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyleBase As VisualStyle

        ''' <summary>Every page ever added, hidden ones too, in the order they were added.</summary>
        Public Shadows ReadOnly Property TabPages As List(Of C1DockingTabPage)
            Get
                Return mPages
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is C1DockingTabPage AndAlso Not mPages.Contains(e.Control) Then
                mPages.Add(e.Control)
                CType(e.Control, C1DockingTabPage).Owner = Me
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Friend Owner As C1DockingTab
        Private mTabVisible As Boolean = True

        Public Property CaptionText As String

        ''' <summary>False takes the page and its tab out of the tab control; True puts it back in its place.</summary>
        Public Property TabVisible As Boolean
            Get
                Return mTabVisible
            End Get
            Set(value As Boolean)
                If value = mTabVisible OrElse Owner Is Nothing Then Exit Property
                mTabVisible = value
                If value Then
                    Dim iPos As Integer = 0
                    For Each pag As C1DockingTabPage In Owner.TabPages
                        If pag Is Me Then Exit For
                        If pag.TabVisible Then iPos += 1
                    Next
                    CType(Owner, TabControl).TabPages.Insert(iPos, Me)
                Else
                    CType(Owner, TabControl).TabPages.Remove(Me)
                End If
            End Set
        End Property
    End Class

End Namespace
