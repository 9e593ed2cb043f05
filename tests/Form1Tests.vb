''' <summary>
''' Tests that drive Form1's controls on a fresh form and temporary folder, then check the modal
''' window titles that Run reports, the resulting control state and the files written. Run with a
''' path answers each file or folder dialog and presses its Open, Save or OK button; without a path
''' it closes every modal window.
''' </summary>
Public Class Form1Tests
    Inherits FormTest

    <Fact>
    Sub OpenRawDataFillsPathFolderAndNameAndCancelClearsThePath()
        Dim raw As String = RawFile(",a", "100,1.0")
        ' Exactly one modal window is expected, and its Open button is pressed with the raw file's
        ' path.
        Assert.Equal({"FILE SELECTION"}, Run(AddressOf Form1.Button3.PerformClick, raw))
        Assert.Equal(raw, Form1.TextBox8.Text)
        Assert.Equal(Dir, Form1.TextBox7.Text)
        ' The new folder name is the raw file's name without ".csv".
        Assert.Equal("raw", Form1.TextBox1.Text)

        ' With no path, Run closes the dialog, and that cancel is expected to empty the raw path.
        Run(AddressOf Form1.Button3.PerformClick)
        Assert.Equal("", Form1.TextBox8.Text)
    End Sub

    <Fact>
    Sub OutputFolderComesFromTheDialogOrFromTheRawFile()
        ' Any folder dialog opened by unchecking is closed. Checking then finds no raw file on the
        ' fresh form and leaves the folder empty.
        Run(Sub() Form1.CheckBox1.Checked = False)
        Form1.CheckBox1.Checked = True
        Assert.Equal("", Form1.TextBox7.Text)

        Dim chosen As String = Directory.CreateDirectory(Path.Combine(Dir, "out")).FullName
        Form1.FolderBrowserDialog1.SelectedPath = chosen
        ' Unchecking opens one folder dialog, and its OK accepts SelectedPath.
        Assert.Single(Run(Sub() Form1.CheckBox1.Checked = False, chosen))
        Assert.Equal(chosen, Form1.TextBox7.Text)
        Assert.False(Form1.TextBox7.ReadOnly)

        ' Once a raw file is set, checking takes the output folder from that file, which is Dir,
        ' and locks the box.
        Form1.TextBox8.Text = RawFile(",a", "100,1.0")
        Form1.CheckBox1.Checked = True
        Assert.Equal(Dir, Form1.TextBox7.Text)
        Assert.True(Form1.TextBox7.ReadOnly)
    End Sub

    <Fact>
    Sub NewFolderNameIsTheRawFileNameOrTyped()
        Form1.TextBox8.Text = RawFile(",a", "100,1.0")
        Form1.CheckBox2.Checked = False
        Assert.False(Form1.TextBox1.ReadOnly)
        Form1.CheckBox2.Checked = True
        Assert.Equal("raw", Form1.TextBox1.Text)
        Assert.True(Form1.TextBox1.ReadOnly)
    End Sub

    <Fact>
    Sub RexFormatEnablesAtomAndEdge()
        Form1.CheckBox3.Checked = False
        Assert.False(Form1.ComboBox1.Enabled Or Form1.ComboBox2.Enabled)
        Form1.CheckBox3.Checked = True
        Assert.True(Form1.ComboBox1.Enabled And Form1.ComboBox2.Enabled)
    End Sub

    <Fact>
    Sub SaveWritesTheConversionAndWarnsOfAnotherExtension()
        Dim linear As String = Path.Combine(Dir, "linear.txt")
        Form1.TextBox2.Text = "0.5"
        Form1.TextBox3.Text = "7000"
        ' The linear file holds the degree 1, then TextBox2 and TextBox3, and a trailing comma.
        Assert.Equal({"SAVE", "Saved"}, Run(AddressOf Form1.ButtonS.PerformClick, linear))
        Assert.Equal("1,0.5,7000,", File.ReadAllText(linear))

        Dim quadratic As String = Path.Combine(Dir, "quadratic.dat")
        Form1.RadioButton4.Checked = True
        Form1.TextBox4.Text = "1E-05"
        Form1.TextBox5.Text = "0.5"
        Form1.TextBox6.Text = "7000"
        ' The ".dat" name raises an extra "File name error" window. After Run presses its OK, the
        ' file is still saved under that name.
        Assert.Equal({"SAVE", "File name error", "Saved"}, Run(AddressOf Form1.ButtonS.PerformClick, quadratic))
        Assert.Equal("2,1E-05,0.5,7000", File.ReadAllText(quadratic))
    End Sub

    <Fact>
    Sub ReadFillsTheConversionAndRejectsAnUnknownDegree()
        Dim cond As String = Path.Combine(Dir, "cond.txt")
        File.WriteAllText(cond, "2,1E-05,0.5,7000")
        Assert.Equal({"READ FILE SELECTION"}, Run(AddressOf Form1.ButtonR.PerformClick, cond))
        ' A leading 2 selects the quadratic option, fills TextBox4 to TextBox6 and empties the
        ' linear boxes.
        Assert.True(Form1.RadioButton4.Checked)
        Assert.Equal({"", "", "1E-05", "0.5", "7000"}, {Form1.TextBox2.Text, Form1.TextBox3.Text, Form1.TextBox4.Text, Form1.TextBox5.Text, Form1.TextBox6.Text})

        File.WriteAllText(cond, "1,0.5,7000,")
        Run(AddressOf Form1.ButtonR.PerformClick, cond)
        Assert.True(Form1.RadioButton3.Checked)
        Assert.Equal({"0.5", "7000", "", "", ""}, {Form1.TextBox2.Text, Form1.TextBox3.Text, Form1.TextBox4.Text, Form1.TextBox5.Text, Form1.TextBox6.Text})

        File.WriteAllText(cond, "3,1,2,3")
        ' An unknown degree of 3 raises a confirmation and leaves the earlier values untouched.
        Assert.Equal({"READ FILE SELECTION", "CONFIRMATION"}, Run(AddressOf Form1.ButtonR.PerformClick, cond))
        Assert.Equal("0.5", Form1.TextBox2.Text)
    End Sub

    <Fact>
    Sub GoReportsMissingItemsAndCoefficientsThatAreNoNumbers()
        ' The form count shows that a failed check opens no Form2.
        Dim forms As Integer = Application.OpenForms.Count
        Assert.Equal({"CONFIRMATION"}, Run(AddressOf Form1.Button1.PerformClick))
        ' With every field empty, focus goes to the raw path box first.
        Assert.Same(Form1.TextBox8, Form1.ActiveControl)

        Form1.TextBox8.Text = RawFile(",a", "100,1.0")
        Form1.TextBox7.Text = Dir
        Form1.TextBox1.Text = "out"
        Form1.CheckBox3.Checked = False
        Form1.CheckBox5.Checked = True
        Form1.TextBox2.Text = "2"
        Form1.TextBox3.Text = "abc"
        Assert.Equal({"CONFIRMATION"}, Run(AddressOf Form1.Button1.PerformClick))
        ' The coefficient that is not a number gets the focus, and no output folder is created.
        Assert.Same(Form1.TextBox3, Form1.ActiveControl)
        Assert.False(Directory.Exists(Path.Combine(Dir, "out")))
        Assert.Equal(forms, Application.OpenForms.Count)
    End Sub
End Class
