' Runs a calculator dialog in which digit, operator, memory and key events edit the display text
' of TextBox1 and a few shared fields. A binary operation is kept as a pending operator code, with
' its first operand in Var1. The next operator press, the equals button or Enter runs Calculate,
' which reads the display as var2, folds it into Var1 and shows the result. Status marks that the
' display holds a result, so the next digit replaces it rather than appending, and period tracks
' whether the current entry already has its decimal comma.
Option Strict On
Imports RENVENIX.RENVENIXButtons
Imports RENVENIX.BrasaRel

Namespace RENVENIXDialog
Partial Public Class RenvenixCalc

    ''' <summary>
    ''' Var1 is the running accumulator and first operand, var2 the last second operand read by
    ''' Calculate, Temp a scratch value for the one-operand functions, and Memory the value kept by
    ''' the M+ and M- buttons.
    ''' </summary>
    Private Var1, var2, Temp, Memory As Double
    Private period As Boolean
    ''' <summary>
    ''' Holds "Add", "Sub", "Mult", "Div" or "Pow" while an operation is pending. Before the first
    ''' assignment it is Nothing, and VB string comparison treats that as equal to "", so the first
    ''' operator press still takes the empty branch.
    ''' </summary>
    Private [Operator] As String
    ''' <summary>
    ''' True while the display shows a computed or recalled value; the digit handlers use it to
    ''' start a fresh entry.
    ''' </summary>
    Private Status As Boolean

#Region "Richiamo del form in Modale"
    Sub New()
        InitializeComponent()
        Me.period = False
        Me.Status = False
        Me.Memory = 0.0
        Me.Temp = 0.0
    End Sub
#End Region

    ''' <summary>
    ''' Exposes the display text. Setting it also seeds Var1 with the parsed value unless the text
    ''' is empty or "0", so a caller can preload a starting operand.
    ''' </summary>
    Public Property testoTb() As String
        Get
            Return TextBox1.Testo
        End Get
        Set(ByVal Value As String)
            TextBox1.Testo = Value
            If Value <> "" AndAlso Value <> "0" Then
                Me.Var1 = CDbl(TextBox1.Testo)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each digit handler appends its digit to the entry, or replaces the display when Status says
    ''' a result is showing, then clears Status so later digits append again. For example, after 2 +
    ''' 3 = shows 5, pressing 7 shows 7, not 57.
    ''' </summary>
    Private Sub btn_Num_7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_7.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(7)
        Else
            TextBox1.Testo = CStr(7)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_8.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(8)
        Else
            TextBox1.Testo = CStr(8)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_9.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(9)
        Else
            TextBox1.Testo = CStr(9)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_6.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(6)
        Else
            TextBox1.Testo = CStr(6)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_5.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(5)
        Else
            TextBox1.Testo = CStr(5)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_4.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(4)
        Else
            TextBox1.Testo = CStr(4)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_1.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(1)
        Else
            TextBox1.Testo = CStr(1)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_2.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(2)
        Else
            TextBox1.Testo = CStr(2)
            Me.Status = False
        End If
    End Sub
    Private Sub btn_Num_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_3.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(3)
        Else
            TextBox1.Testo = CStr(3)
            Me.Status = False
        End If
    End Sub
    ''' <summary>
    ''' Leading zeros are kept in the text, for example "07", and CDbl still reads the entry as 7.
    ''' </summary>
    Private Sub btn_Num_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Num_0.Click
        If Me.Status = False Then
            TextBox1.Testo = TextBox1.Testo + CStr(0)
        Else
            TextBox1.Testo = CStr(0)
            Me.Status = False
        End If
    End Sub
    Private Sub btnNumPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNumPeriod.Click
        ' The comma is the decimal mark here. It is accepted only once per entry, checked both by
        ' the period flag and by searching the text, and not while a result is showing.
        If Me.Status = False AndAlso Me.period = False AndAlso InStr(TextBox1.Testo, ",") <= 0 Then
            If TextBox1.Testo.Length > 0 Then
                TextBox1.Testo = TextBox1.Testo + ","
            Else
                ' An empty entry gets "0," so the display never begins with a bare separator.
                TextBox1.Testo = "0,"
            End If
            Me.period = True
        End If
    End Sub
    Private Sub btnnumSign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnnumSign.Click
        If TextBox1.Testo.Length > 0 Then
            ' When no first operand is stored yet (Var1 is 0), the negated display is written into
            ' Var1; otherwise it goes into var2. Either way the display shows the new sign, for
            ' example "4" becomes "-4".
            If Var1 = 0 Then
                Var1 = CDbl(TextBox1.Testo) * -1
                TextBox1.Testo = CStr(Var1)
            Else
                var2 = CDbl(TextBox1.Testo) * -1
                TextBox1.Testo = CStr(var2)
            End If
        End If
    End Sub
    Private Sub btn_Operator_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Operator_Add.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            ' On the first operator press the display becomes Var1 and is cleared for the second
            ' operand. With an operation already pending, Calculate chains it: 2 + 3 then + gives
            ' Var1 = 5 and shows 5 before "Add" is stored again.
            If Me.Operator = "" Then
                Me.Var1 = CDbl(TextBox1.Testo)
                TextBox1.Testo = ""
            Else
                Calculate()
            End If
            Me.Operator = "Add"
            Me.period = False
            TextBox1.FocusTesto()
        End If
    End Sub
    Private Sub btnCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            ' With no operation pending there is nothing to calculate.
            If Me.Operator = "" Then
            Else
                ' The operator is cleared after calculating, so a second equals press does nothing
                ' until a new operator is chosen.
                Calculate()
                Me.Operator = ""
                Me.period = False
                TextBox1.FocusTesto()
            End If
        End If
    End Sub
    Private Sub btn_Operator_Subt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Operator_Subt.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            If Me.Operator = "" Then
                Me.Var1 = CDbl(TextBox1.Testo)
                TextBox1.Testo = ""
            Else
                Calculate()
            End If
            Me.Operator = "Sub"
            Me.period = False
        End If
        TextBox1.FocusTesto()
    End Sub
    Private Sub btn_Operator_Multi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Operator_Multi.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            If Me.Operator = "" Then
                Me.Var1 = CDbl(TextBox1.Testo)
                TextBox1.Testo = ""
            Else
                Calculate()
            End If
            Me.Operator = "Mult"
            Me.period = False
        End If
        TextBox1.FocusTesto()
    End Sub
    Private Sub btn_Operator_div_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Operator_div.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            If Me.Operator = "" Then
                Me.Var1 = CDbl(TextBox1.Testo)
                TextBox1.Testo = ""
            Else
                Calculate()
            End If
            Me.Operator = "Div"
            Me.period = False
        End If
        TextBox1.FocusTesto()
    End Sub
    Private Sub btnSqrt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSqrt.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            ' Square root and inverse act on the displayed value at once. They leave Var1 and the
            ' pending operator unchanged, so the result becomes the next operand. A negative
            ' display gives NaN from Math.Sqrt.
            Me.Temp = CDbl(TextBox1.Testo)
            Me.Temp = Math.Sqrt(Me.Temp)
            TextBox1.Testo = CStr(Me.Temp)
            Me.period = False
        End If
    End Sub
    Private Sub btnPow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPow.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            ' Power follows the same pending-operator flow as the four arithmetic buttons, with
            ' the exponent taken from the next entry.
            If Me.Operator = "" Then
                Me.Var1 = CDbl(TextBox1.Testo)
                TextBox1.Testo = ""
            Else
                Calculate()
            End If
            Me.Operator = "Pow"
            Me.period = False
        End If
    End Sub
    Private Sub btnInverse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInverse.Click
        If TextBox1.Testo.Length = 0 Then
        Else
            Me.Temp = CDbl(TextBox1.Testo)
            ' Double division by a zero display yields Infinity rather than raising an exception.
            Me.Temp = 1 / Me.Temp
            TextBox1.Testo = CStr(Me.Temp)
            Me.period = False
        End If
    End Sub
    Private Sub btnMemoryPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMemoryPlus.Click
        If TextBox1.Testo.Length > 0 Then
            ' M+ and M- accumulate into Memory and show "M" in labSta. For example, M+ on 5 then
            ' M+ on 3 leaves Memory at 8.
            Me.Memory = Me.Memory + CDbl(TextBox1.Testo)
            labSta.Text = "M"
        End If
    End Sub
    Private Sub btnMemoryMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMemoryMinus.Click
        If TextBox1.Testo.Length > 0 Then
            Me.Memory = Me.Memory - CDbl(TextBox1.Testo)
            labSta.Text = "M"
        End If
    End Sub
    Private Sub btnMemoryRecall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMemoryRecall.Click
        ' The "M" label is the only test that memory holds something. Recall shows the value,
        ' marks it as a result so typing replaces it, then empties Memory and the label, so each
        ' stored value can be recalled once.
        If labSta.Text = "M" Then
            TextBox1.Testo = CStr(Me.Memory)
            Me.Status = True
            Me.Memory = 0
            labSta.Text = ""
        End If
    End Sub
    Private Sub btnCLR_Curr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLR_Curr.Click
        ' Clears only the current entry; Var1 and the pending operator survive, so the operation
        ' can continue with a new operand.
        TextBox1.Testo = ""
        Me.period = False
    End Sub
    ''' <summary>
    ''' Full reset of the display, both operands and the pending operator. Memory is left intact.
    ''' </summary>
    Private Sub btnCLR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLR.Click
        TextBox1.Testo = ""
        Me.Var1 = 0
        Me.var2 = 0
        Me.Operator = ""
        Me.period = False
    End Sub
    Private Sub btnBackspace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackspace.Click

        If TextBox1.Testo.Length > 0 Then
            Dim c As Char = TextBox1.Testo.Chars(TextBox1.Testo.Length - 1)
            ' Deleting the comma clears period, so a comma can be typed again in the same entry.
            If CStr(c) = "," Then
                Me.period = False
            End If
            TextBox1.Testo = TextBox1.Testo.Remove(TextBox1.Testo.Length - 1, 1)
        End If
    End Sub
    Private Sub RenvenixCalc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only numeric keypad digits are mapped here; the top-row digit keys are not handled.
        ' A key handled here does not reach the text box as well.
        e.SuppressKeyPress = True
        Select Case e.KeyCode
            Case Keys.Add
                btn_Operator_Add_Click(sender, e)
            Case Keys.Subtract
                btn_Operator_Subt_Click(sender, e)
            Case Keys.Multiply
                btn_Operator_Multi_Click(sender, e)
            Case Keys.Divide
                btn_Operator_div_Click(sender, e)
            Case Keys.NumPad0
                btn_Num_0_Click(sender, e)
            Case Keys.NumPad1
                btn_Num_1_Click(sender, e)
            Case Keys.NumPad2
                btn_Num_2_Click(sender, e)
            Case Keys.NumPad3
                btn_Num_3_Click(sender, e)
            Case Keys.NumPad4
                btn_Num_4_Click(sender, e)
            Case Keys.NumPad5
                btn_Num_5_Click(sender, e)
            Case Keys.NumPad6
                btn_Num_6_Click(sender, e)
            Case Keys.NumPad7
                btn_Num_7_Click(sender, e)
            Case Keys.NumPad8
                btn_Num_8_Click(sender, e)
            Case Keys.NumPad9
                btn_Num_9_Click(sender, e)
            Case Keys.Back
                btnBackspace_Click(sender, e)
            Case Else
                ' Any other key is let through to the focused control unchanged.
                e.SuppressKeyPress = False
        End Select
    End Sub
    Private Sub RenvenixCalc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the form's Name at load time.
        Me.Name = "Calcolatrice"
        ' RenvenixCalc_KeyDown receives the keys only when the form previews them.
        Me.KeyPreview = True
        Dim scegli As New RENVENIXRisorse.ScegliRisorse
        TextBox1.FocusTesto()
    End Sub
    Private Sub TextBox1_KeyDownTb(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDownTb
        Dim Dialogo As Dialog
        ' A key code that IsNumeric rejects is marked handled and triggers a critical warning box.
        ' Operator and backspace keys are still forwarded to their buttons below.
        If IsNumeric(e.KeyCode) = False Then
            e.Handled = True
            Dialogo = New Dialog
            Dialogo.RENVENIXMsgBox("Inserire un valore numerico.", False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
        End If
        Select Case CType(e.KeyCode, System.Windows.Forms.Keys)
            Case Keys.Add
                btn_Operator_Add_Click(sender, e)
            Case Keys.Subtract
                btn_Operator_Subt_Click(sender, e)
            Case Keys.Multiply
                btn_Operator_Multi_Click(sender, e)
            Case Keys.Divide
                btn_Operator_div_Click(sender, e)
            Case Keys.Back
                btnBackspace_Click(sender, e)
        End Select
    End Sub
    ''' <summary>
    ''' Enter in the text box acts as the equals button.
    ''' </summary>
    Private Sub TextBox1_keyEnterPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.keyEnterPress
        btnCalculate_Click(sender, e)
    End Sub
    Sub Calculate()
        ' Callers guard against an empty display, because CDbl cannot parse "". For example, Var1
        ' = 2 with display "3" and operator "Pow" leaves Var1 = 8.
        Me.var2 = CDbl(TextBox1.Testo)
        Select Case Me.Operator
            Case "Add"
                Me.Var1 = Me.Var1 + Me.var2
            Case "Sub"
                Me.Var1 = Me.Var1 - Me.var2
            Case "Mult"
                Me.Var1 = Me.Var1 * Me.var2
            Case "Div"
                Me.Var1 = Me.Var1 / Me.var2
            Case "Sqrt"
                Exit Sub
            Case "Pow"
                Me.Var1 = Me.Var1 ^ Me.var2
            Case "Inve"
                Exit Sub
        End Select
        ' The result is shown and Status set, so the next digit starts a new entry while Var1
        ' keeps the value for chaining.
        TextBox1.Testo = CStr(Me.Var1)
        Me.Status = True
    End Sub

End Class
End Namespace
