''' <summary>
''' Lets the user choose whether the program's windows stay on top and which of four start modes to
''' use, storing both as strings under a per-user registry key. Load reads the stored values into
''' the check box and radio buttons. OK applies the on-top choice at once to Form1, Form2 and this
''' form, then writes both values back.
''' </summary>
Public Class frmOptions

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An indeterminate check box matches neither branch, so TopMost and the stored "top" value
        ' stay as they were.
        If chkOnTop.CheckState = CheckState.Checked Then
            Form1.TopMost = True
            Form2.TopMost = True
            Me.TopMost = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "top", "1")
        ElseIf chkOnTop.CheckState = CheckState.Unchecked Then
            Form1.TopMost = False
            Form2.TopMost = False
            Me.TopMost = False
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "top", "0")
        End If
        ' Codes 0 to 3 must match the mapping in Load; if no button is checked, Start_Type keeps
        ' its old value.
        If rdoDefault.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Start_Type", "0")
        ElseIf rdoLast.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Start_Type", "1")
        ElseIf rdoMini.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Start_Type", "2")
        ElseIf rdoOff.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Start_Type", "3")
        End If
        ' Hiding keeps this instance, so showing it again does not raise Load a second time.
        Me.Hide()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim user_option_top As Integer
        Dim user_option_start_type As Integer
        ' The stored string converts implicitly to Integer, and a missing value reads as "0". Any
        ' other number leaves the check box in its designer state.
        user_option_top = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "top", "0")
        If user_option_top = 0 Then
            chkOnTop.CheckState = CheckState.Unchecked
        ElseIf user_option_top = 1 Then
            chkOnTop.CheckState = CheckState.Checked
        End If
        user_option_start_type = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Start_Type", "0")
        If user_option_start_type = 0 Then
            rdoDefault.Checked = True
        ElseIf user_option_start_type = 1 Then
            rdoLast.Checked = True
        ElseIf user_option_start_type = 2 Then
            rdoMini.Checked = True
        ElseIf user_option_start_type = 3 Then
            rdoOff.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Closing writes nothing to the registry, so changes made since the form opened are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
