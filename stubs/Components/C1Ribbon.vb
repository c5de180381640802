' Stand-in for ComponentOne's C1.Win.C1Ribbon: the ribbon form base class, its visual styles and the
' status bar. A C1RibbonForm is a plain Form here; VisualStyleHolder only records the style that was
' asked for, and BackgroundColor is the form's BackColor. C1StatusBar is a StatusStrip.
Imports System.ComponentModel
Namespace C1.Win.C1Ribbon

    Public Enum VisualStyle
        [Default] = 0
        Custom = 1
        Office2007Blue = 2
        Office2007Black = 3
        Office2007Silver = 4
        Office2010Blue = 5
        Office2010Black = 6
        Office2010Silver = 7
        Windows7 = 8
    End Enum

    Public Class C1RibbonForm
        Inherits Form

        Public Property VisualStyleHolder As VisualStyle

        ''' <summary>The colour behind the form's controls: its BackColor.</summary>
        Public Property BackgroundColor As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Private DisposeWhenClosed As Boolean

        ''' <summary>
        ''' A shown modal form that disposes itself is closed, and disposed once its ShowDialog returns:
        ''' Mono leaves the windows that the dialog disabled disabled, or never ends the dialog, when
        ''' the form is disposed inside its own modal loop, where .NET ends the loop and enables them.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso Modal AndAlso Visible Then
                If Not DisposeWhenClosed Then
                    DisposeWhenClosed = True
                    Close()
                End If
                Return
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public Shadows Function ShowDialog() As DialogResult
            Return ShowDialog(Nothing)
        End Function

        Public Shadows Function ShowDialog(owner As IWin32Window) As DialogResult
            Try
                Return MyBase.ShowDialog(owner)
            Finally
                If DisposeWhenClosed Then
                    DisposeWhenClosed = False
                    Dispose()
                End If
            End Try
        End Function

    End Class

    Public Class C1StatusBar
        Inherits StatusStrip
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
