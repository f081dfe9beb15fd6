''' <summary>
''' Tests the options dialog through its default instance. Options are seeded in the registry with
''' SetOptions, the dialog is shown and changed on the UI thread, OK or Cancel is clicked, and the
''' stored strings are read back with GetOption. FormTest's Dispose restores the registry and clears
''' the default instances between tests.
''' </summary>
Public Class OptionsTests
    Inherits FormTest

    Private Shared ReadOnly Property Options As frmOptions
        Get
            Return My.MyProject.Forms.frmOptions
        End Get
    End Property

    <Fact>
    Public Sub OkSavesTheChoicesAndAppliesOnTopToAllWindows()
        ' A "top" of "1" must load as a ticked On Top box, and a Start_Type of "2" as the mini
        ' choice.
        SetOptions("top", "1", "Start_Type", "2")
        Ui(Sub() Options.Show())
        Assert.True(Ui(Function() Options.chkOnTop.Checked AndAlso Options.rdoMini.Checked))

        Ui(Sub()
               Options.rdoOff.Checked = True
               Options.chkOnTop.Checked = False
               Options.btnOK.PerformClick()
           End Sub)
        ' The rdoOff choice saves code "3", and an unticked On Top box saves "0".
        Assert.Equal({"3", "0"}, {GetOption("Start_Type"), GetOption("top")})
        ' Unticking On Top must clear TopMost on the dialog and on both views, not only on the
        ' dialog.
        Assert.True(Ui(Function() Not Options.Visible AndAlso Not Options.TopMost AndAlso
                           Not Full.TopMost AndAlso Not Mini.TopMost))

        Ui(Sub()
               Options.Show()
               Options.chkOnTop.Checked = True
               Options.btnOK.PerformClick()
           End Sub)
        Assert.Equal("1", GetOption("top"))
        Assert.True(Ui(Function() Options.TopMost AndAlso Full.TopMost AndAlso Mini.TopMost))
    End Sub

    <Theory>
    <InlineData("0", "rdoDefault")>
    <InlineData("1", "rdoLast")>
    <InlineData("2", "rdoMini")>
    <InlineData("3", "rdoOff")>
    Public Sub EachStartTypeLoadsItsChoiceAndSavesItsCode(code As String, choice As String)
        Ui(Sub() Options.Show())
        Ui(Sub()
               CType(Options.Controls.Find(choice, True)(0), RadioButton).Checked = True
               Options.btnOK.PerformClick()
           End Sub)
        Assert.Equal(code, GetOption("Start_Type"))

        ' Clearing the default instance makes the next Show build a new dialog from the registry.
        ' This proves the saved code is read back, rather than the old radio state being kept.
        Ui(Sub() My.MyProject.Forms.frmOptions = Nothing)
        Ui(Sub() Options.Show())
        Assert.True(Ui(Function() CType(Options.Controls.Find(choice, True)(0), RadioButton).Checked))
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutSaving()
        SetOptions("top", "0", "Start_Type", "0")
        ' A reference is kept because Cancel disposes the dialog. Reading Options again would give
        ' a new instance.
        Dim dialog As frmOptions = Ui(Function() Options)
        Ui(Sub()
               dialog.Show()
               dialog.rdoLast.Checked = True
               dialog.chkOnTop.Checked = True
               dialog.btnCancel.PerformClick()
           End Sub)
        Assert.Equal({"0", "0"}, {GetOption("Start_Type"), GetOption("top")})
        Assert.True(dialog.IsDisposed)
    End Sub

End Class
