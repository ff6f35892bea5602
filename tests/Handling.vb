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

    ''' <summary>
    ''' Real key presses and clicks on the display (xdotool), handled by a message loop as the
    ''' program's own (DoEvents passes keys by the forms' key handling), until a while after.
    ''' </summary>
    Public Sub Xdo(argument As String)
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", argument) With {.UseShellExecute = False})
        Dim slinga As New ApplicationContext()
        Dim efter As Integer = 0
        Dim klocka As New Timer With {.Interval = 100}
        AddHandler klocka.Tick, Sub()
                                    If p.HasExited Then efter += 1
                                    If efter = 3 Then klocka.Stop() : slinga.ExitThread()
                                End Sub
        klocka.Start()
        Application.Run(slinga)
    End Sub

    Public Sub MusKlickPa(ctrl As Control, x As Integer, y As Integer)
        Dim p As Point = ctrl.PointToScreen(New Point(x, y))
        Xdo("mousemove --sync " & p.X & " " & p.Y & " click 1")
    End Sub

    Public Sub KlickICell(grid As DataGridView, kolumn As Integer, rad As Integer)
        Dim r As Rectangle = grid.GetCellDisplayRectangle(kolumn, rad, False)
        MusKlickPa(grid, r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Sub

    ''' <summary>Opens a combo's list with its arrow and clicks its first item, as the user does.</summary>
    Public Sub ValjForstaMedMusen(cb As ComboBox)
        MusKlickPa(cb, cb.Width - 8, cb.Height \ 2)
        MusKlickPa(cb, 20, cb.Height + cb.ItemHeight \ 2 + 2)
    End Sub

    ''' <summary>The grid rows, each as the text of its cells, for comparing with what was saved.</summary>
    Public Function Rader(grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)))).ToList()
    End Function
End Module
