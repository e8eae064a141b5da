' Stand-in for the ComponentOne input controls C1.Win.C1Input: C1TextBox and C1NumericEdit as plain
' Windows Forms text boxes, with the members the page's designer and UC1 use. The styling members
' are kept but draw nothing.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Input
    Public Enum VisualStyle
        Office2007Blue
    End Enum

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property BorderColor As Color
        Public Property TextDetached As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Calculator
        Public Property BackColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    Public Class C1NumericEdit
        Inherits C1TextBox

        Public ReadOnly Property Calculator As New C1Calculator
        Public Property DataType As Type = GetType(Double)
        Public Property ShowDropDownButton As Boolean = True

        ''' <summary>The text as a value of DataType; setting it converts the value to DataType first, and fails where it does not convert.</summary>
        Public Property Value As Object
            Get
                Return Convert.ChangeType(Text, DataType)
            End Get
            Set(ByVal value As Object)
                Text = Convert.ToString(Convert.ChangeType(value, DataType))
            End Set
        End Property
    End Class
End Namespace
