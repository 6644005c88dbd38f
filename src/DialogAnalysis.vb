Imports PeltaTra.ModelAndAnalysis

''' <summary>
''' Runs the linear analysis of the current model (ModelStructure.AnalyseLinear), tells the
''' outcome on the main window's status line and closes. On success the main window shows the
''' axial forces and its result commands are enabled, as SetToolStripItems reads Analyzed.
''' </summary>
Public Class DialogAnalysis

    Friend Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Model.AnalyseLinear()
        If Model.Analyzed Then
            TrussSession.Display = TrussSession.ViewMode.AxialForces
            ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
            ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "Linear analysis completed", ViewHelpers.HighlightLevel.Info, 4)
            Me.DialogResult = DialogResult.OK
        Else
            ' Solve found Kff singular: a node or the whole structure can move freely.
            ViewHelpers.ShowStatusMessage(My.Forms.FrmMain.StatusLabel, "The structure is unstable: check its supports and members", ViewHelpers.HighlightLevel.Error, 4)
            Me.DialogResult = DialogResult.Abort
        End If
        My.Forms.FrmMain.SetToolStripItems()
        Me.Close()
    End Sub

    Friend Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
