''' <summary>
''' A dialog that shows a caller-supplied title, message and three button captions, and reports
''' which button was pressed through DialogResult. OK, Yes and Cancel each set a different result
''' before closing the form, so the caller tells the choices apart only by that result.
''' </summary>
Public NotInheritable Class ChoiceDialog
    Public Sub New(ByVal title As String, ByVal message As String, ByVal okText As String, ByVal yesText As String, ByVal cancelText As String, Optional ByVal yesEnabled As Boolean = True)
        '''
        ''' This call is required by the designer.
        '''
        InitializeComponent()

        '''
        ''' Add any initialization after the InitializeComponent() call.
        '''
        ' The caption is the program title, as on the program's message boxes.
        Me.Text = TrussSession.ProgramTitle
        Me.TitleLabel.Text = title
        Me.MessageLabel.Text = message
        Me.OkButton.Text = okText
        Me.YesButton.Text = yesText
        Me.CancelButton.Text = cancelText
        ' With yesEnabled False the Yes button cannot be clicked, so only OK or Cancel can come
        ' back.
        Me.YesButton.Enabled = yesEnabled
        ' Starts as Cancel, so a close without any button press reports Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub YesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YesButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ChoiceDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
