' Stand-in for the grid control's Thickness: four widths, such as margins, padding or a border.
Namespace C1.Framework

    Public Structure Thickness
        Public Left, Top, Right, Bottom As Integer

        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure
End Namespace
