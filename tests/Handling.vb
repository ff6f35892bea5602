Imports System.Reflection

''' <summary>A user's key presses and clicks on a control, raised through the control's own event methods.</summary>
Public Module Handling
    Private Sub Anropa(mal As Object, metod As String, arg As Object)
        Dim typ As Type = mal.GetType()
        Dim m As MethodInfo = Nothing
        While m Is Nothing AndAlso typ IsNot Nothing
            m = typ.GetMethod(metod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            typ = typ.BaseType
        End While
        m.Invoke(mal, New Object() {arg})
        Ui.Pump()
    End Sub

    Public Sub Tangent(ctrl As Control, tangent As Keys)
        Anropa(ctrl, "OnKeyUp", New KeyEventArgs(tangent))
    End Sub

    Public Sub Klick(ctrl As Control)
        Anropa(ctrl, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub MusKlick(ctrl As Control)
        Anropa(ctrl, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Public Sub Fokusbyte(ctrl As Control)
        Anropa(ctrl, "OnLostFocus", EventArgs.Empty)
    End Sub

    Public Sub CellKlick(grid As DataGridView, kolumn As Integer, rad As Integer)
        grid.CurrentCell = grid.Item(kolumn, rad)
        Anropa(grid, "OnCellClick", New DataGridViewCellEventArgs(kolumn, rad))
        Anropa(grid, "OnCellContentClick", New DataGridViewCellEventArgs(kolumn, rad))
    End Sub

    ''' <summary>The grid rows, each as the text of its cells, for comparing with what was saved.</summary>
    Public Function Rader(grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)))).ToList()
    End Function
End Module
