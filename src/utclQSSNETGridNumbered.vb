' Draws a zero-padded row number in each grid row's header and widens the header column to fit it.
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.GUI.UI_SPECS
Imports QSSSystem.GUI.Controls

Friend Class utclQSSNETGridNumbered
    Inherits System.Windows.Forms.UserControl

End Class

Friend Class uctlQSSNetGridNumbered
    Inherits QSSGridNET

    Protected Overrides Sub OnRowPostPaint(ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()

        ' Pads to the digit count of RowCount, e.g. 150 rows turn row index 6 into "007".
        While strRowNumber.Length < Me.RowCount.ToString().Length
            strRowNumber = "0" & strRowNumber
        End While

        Dim textSize As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)

        ' The header only grows, to text width plus 20 pixels, and is never shrunk.
        If Me.RowHeadersWidth < CType((textSize.Width + 20), Integer) Then
            Me.RowHeadersWidth = CType((textSize.Width + 20), Integer)
        End If

        Dim textBrush As Brush = SystemBrushes.ControlText

        e.Graphics.DrawString(strRowNumber, Me.Font, textBrush, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - textSize.Height) / 2))

        MyBase.OnRowPostPaint(e)
    End Sub

End Class
