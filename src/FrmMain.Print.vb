Partial Public Class FrmMain
    Inherits Form

    Private Sub DrawTrussDiagrams(a As Object, b As EventArgs)

        Dim p As New Pen(Color.Red, 1)

        Dim br As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Blue)

        ' Drawing through CreateGraphics is not kept: the next repaint of Picture1 erases these
        ' arcs.
        Dim g As Graphics = Picture1.CreateGraphics()
        GeometryDrawing.DrawArcSegment(g, TrussSession.CurrentInput.Transform, p, 1, 1, 1, 45, 90)

        Dim g2 As Graphics = Picture1.CreateGraphics()
        GeometryDrawing.DrawArcIfVisible(g2, TrussSession.CurrentInput.Transform, p, -2, -2, 50, 45, 90)

        g.Dispose()
        g2.Dispose()
        p.Dispose()
        br.Dispose()

    End Sub

    ''' <summary>
    ''' A failure, such as no printer installed, is reported in a message box, as when saving the
    ''' drawing, and the program goes on.
    ''' </summary>
    Private Sub PrintDrawing(sender As Object, e As EventArgs) Handles mnuPrint.Click
        Try
            PrintDocument1.Print()
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub PrintTrussImage(a As Object, b As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Printer units default to hundredths of an inch, so the image is placed one inch from the
        ' page corner.
        ModelRenderer.RenderToBuffer(Picture1, TrussSession.CurrentInput, TrussSession.Display)
        '寫入真正的產品圖
        b.Graphics.DrawImage(TrussSession.DrawBuffer, 100, 100)
    End Sub

End Class
