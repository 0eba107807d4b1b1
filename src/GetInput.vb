Public Class GetInput

    Private FormParent As Form
    Private AnswerType As Int16

    ''' <summary>
    ''' Call before showing. Q_Answer is "" until OK is clicked, so closing the form any other way
    ''' answers nothing. AnswerType is one of Common's Q_Numeric, Q_Alpha, Q_AlphaNum and
    ''' Q_Password; CanCancel offers Cancel; an empty Title shows MsgBoxTitle.
    ''' </summary>
    Public Sub Initialise(ByVal Calling_Form As Form, ByVal Message As String, ByVal MaxLength As Int16, ByVal Answer_Type As Int16, ByVal CanCancel As Boolean, ByVal Title As String)
        FormParent = Calling_Form
        Q_Answer = ""
        Lab_Message.Text = Message
        Txt_Answer.MaxLength = MaxLength
        AnswerType = Answer_Type
        If AnswerType = Q_Password Then Txt_Answer.PasswordChar = "*"c
        But_Cancel.Visible = CanCancel
        If Title = "" Then Title = MsgBoxTitle
        Me.Text = Title
    End Sub

    Private Sub GetInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocateSubForm(FormParent, Me)
    End Sub

    Private Sub Txt_Answer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Answer.KeyPress
        ' Control keys such as Backspace always pass.
        If Char.IsControl(e.KeyChar) Then Exit Sub
        Select Case AnswerType
            Case Q_Numeric : e.Handled = Not Char.IsDigit(e.KeyChar)
            Case Q_Alpha : e.Handled = Not Char.IsLetter(e.KeyChar)
            Case Q_AlphaNum : e.Handled = Not Char.IsLetterOrDigit(e.KeyChar)
        End Select
    End Sub

    Private Sub But_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK.Click
        Q_Answer = Txt_Answer.Text
    End Sub

End Class
