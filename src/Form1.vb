' Collects the settings for converting a raw data file, checks them, and opens Form2 to do the
' work. TextBox8 holds the raw file path; the output folder (TextBox7) and new folder name
' (TextBox1) can be filled in from that path when CheckBox1 and CheckBox2 are ticked. The
' channel-to-energy coefficients are either linear (RadioButton3, TextBox2–3) or quadratic
' (RadioButton4, TextBox4–6). The GO handler checks all of these fields before Form2 is opened.
' The coefficient set can also be written to a small comma-separated text file and read back, so a
' condition can be reused.
Imports System.IO

Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The bar is only raised briefly while GO opens Form2, so it starts from empty.
        ProgressBar1.Value = 0
    End Sub

    'Open a raw data
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        With OpenFileDialog1   'set the parameters 
            .Title = "FILE SELECTION"
            .CheckFileExists = True
            .RestoreDirectory = True
        End With
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()   'open a dialogbox, save in result. 
        If (result = System.Windows.Forms.DialogResult.OK) Then
            ' Both checkbox handlers also read TextBox8, so this path is what later toggling of
            ' CheckBox1 or CheckBox2 works from.
            TextBox8.Text = OpenFileDialog1.FileName     'file path is assigned to TextBox8
            Dim InDir As String = TextBox8.Text
            Dim lenfile As Integer
            ' The dialog returns a full path, so a directory separator is always found here.
            lenfile = InDir.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
            If (CheckBox1.Checked = True) Then          'if CheckBox1 is checked, raw data path is assigned to TextBox7.
                ' Substring stops before the last separator, so "C:\data\run1.dat" gives "C:\data"
                ' with no trailing separator.
                TextBox7.Text = InDir.Substring(0, lenfile)
                TextBox7.ReadOnly = True
            End If
            If (CheckBox2.Checked = True) Then          'if CheckBox2 is checked, file name of raw data is assigned to TextBox1. 
                ' For "C:\data\run1.dat" this gives "run1", which becomes the proposed new folder
                ' name.
                TextBox1.Text = System.IO.Path.GetFileNameWithoutExtension(InDir)
                TextBox1.ReadOnly = True
            End If
        Else
            ' On cancel only the path is cleared; any folder or name already derived into TextBox7
            ' and TextBox1 stays as it was.
            TextBox8.Text = ""
        End If
    End Sub

    'The checkbox1
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If (CheckBox1.Checked = True) Then      'raw data path is assigned in textbox7. 
            Dim InDir As String = TextBox8.Text
            Dim lenfile As Integer
            lenfile = InDir.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
            ' LastIndexOf returns -1 when TextBox8 is empty or has no separator; the test also
            ' rejects a separator at index 0, and both cases leave the folder blank.
            If (lenfile > 0) Then
                TextBox7.Text = InDir.Substring(0, lenfile)
            Else
                TextBox7.Text = ""
            End If
            TextBox7.ReadOnly = True
        Else
            ' Unticking hands the folder choice to the user: the box becomes editable and a
            ' browser opens. If that dialog is cancelled, the previous text stays.
            FolderBrowserDialog1.Description = "Select a folder."
            TextBox7.ReadOnly = False
            Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
            If (result = System.Windows.Forms.DialogResult.OK) Then
                TextBox7.Text = FolderBrowserDialog1.SelectedPath
            End If
        End If
    End Sub

    'The checkbox2
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If (CheckBox2.Checked = True) Then              'raw data file name is assigned in a textbox. 
            ' Uses whatever is in TextBox8 right now; if TextBox8 is empty the name becomes an
            ' empty string.
            TextBox1.Text = System.IO.Path.GetFileNameWithoutExtension(TextBox8.Text)
            TextBox1.ReadOnly = True
        Else
            TextBox1.ReadOnly = False
        End If
    End Sub

    'The checkbox3
    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If (CheckBox3.Checked = True) Then              'if CheckBox3 is checked, the combobox is enabled.
            ' The absorbing-atom and edge selections only apply to the CheckBox3 format, so GO
            ' checks them only when it is ticked.
            ComboBox1.Enabled = True
            ComboBox2.Enabled = True
        Else
            ComboBox1.Enabled = False
            ComboBox2.Enabled = False
        End If
    End Sub

    'GO
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim a As Double                         'define variables
        Dim b As Double
        Dim c As Double
        Dim d As Double
        Dim e2 As Double
        ' All problems are gathered into one message, but warningtype records only the first one
        ' found. Each check sets it only while it is still 0, so focus goes to the earliest field
        ' in check order.
        Dim warning As String = ""
        Dim warningtype As Integer = 0
        If (TextBox8.Text = "") Then
            warning = warning & vbCr & "a file to open"
            If (warningtype = 0) Then warningtype = 1
        Else
            If (File.Exists(TextBox8.Text) = False) Then
                warning = warning + vbCr + "There is no such file."
                If (warningtype = 0) Then warningtype = 1
            End If
        End If

        If (TextBox7.Text = "") Then            'if text box is empty, check is carry out. 
            warning = warning + vbCr + "Selection the folder to save"
            If (warningtype = 0) Then warningtype = 2
        Else
            If (Directory.Exists(TextBox7.Text) = False) Then
                warning = warning + vbCr + "There is no such a folder to save files."
                If (warningtype = 0) Then warningtype = 2
            End If
        End If
        If (TextBox1.Text = "") Then                'if text box is empty, check is carry out.
            warning = warning + vbCr + "a new folder name"
            If (warningtype = 0) Then warningtype = 3
        End If
        If (RadioButton3.Checked = True) Then       'if Radio button3 is checked, check is carry out
            ' Only the coefficient boxes for the selected degree are required; the other set may
            ' be blank.
            If (TextBox2.Text = "" Or TextBox3.Text = "") Then
                warning = warning + vbCr + "The coefficient of function to convert channel to energy"
                If (warningtype = 0) Then warningtype = 4
            End If
        ElseIf (RadioButton4.Checked = True) Then
            If (TextBox4.Text = "" Or TextBox5.Text = "" Or TextBox6.Text = "") Then
                warning = warning + vbCr + "The coefficient of function to convert channel to energy"
                If (warningtype = 0) Then warningtype = 5
            End If
        End If
        ' At least one output format must be chosen; the focus for this case goes to the first
        ' format checkbox.
        If (CheckBox3.Checked = False And CheckBox4.Checked = False And CheckBox5.Checked = False) Then
            warning = warning + vbCr + "select the file format"
            If (warningtype = 0) Then warningtype = 8
        End If
        If (CheckBox3.Checked = True And ComboBox1.Text = "") Then
            warning = warning + vbCr + "Abs.atom"
            If (warningtype = 0) Then warningtype = 6
        End If
        If (CheckBox3.Checked = True And ComboBox2.Text = "") Then
            warning = warning + vbCr + "Edge"
            If (warningtype = 0) Then warningtype = 7
        End If


        If (warning <> "") Then                     'if warning does not return empty value
            warning = "Confirm following item !" + vbCr + warning
            MsgBox(warning, vbOKOnly, "CONFIRMATION")
            If (warningtype = 1) Then               'focus on each text box through "warningtype"
                TextBox8.Focus()
            ElseIf (warningtype = 2) Then
                TextBox7.Focus()
            ElseIf (warningtype = 3) Then
                TextBox1.Focus()
            ElseIf (warningtype = 4) Then
                TextBox2.Focus()
            ElseIf (warningtype = 5) Then
                TextBox4.Focus()
            ElseIf (warningtype = 8) Then
                CheckBox3.Focus()
            ElseIf (warningtype = 6) Then
                ComboBox1.Focus()
            ElseIf (warningtype = 7) Then
                ComboBox2.Focus()
            End If
        Else
            ' Numbers are checked only after every field is present. Each assignment from text to
            ' Double is an implicit conversion, which throws on non-numeric text.
            Try
                If (RadioButton3.Checked = True) Then       'the text of textbox is changed to numerical value.
                    ' warningtype is reused here to mark the box being converted, so the catch can
                    ' focus it. For example, TextBox2 "0.01" and TextBox3 "abc" fail with
                    ' warningtype 2, and TextBox3 gets focus.
                    warningtype = 1
                    a = TextBox2.Text
                    warningtype = 2
                    b = TextBox3.Text
                ElseIf (RadioButton4.Checked = True) Then
                    warningtype = 3
                    c = TextBox4.Text
                    warningtype = 4
                    d = TextBox5.Text
                    warningtype = 5
                    e2 = TextBox6.Text
                End If
            Catch ex As Exception                       'if the text cannot change to numerical value, the system goes the error. 
                warning = "The coefficient is not numerical value."
                MsgBox(warning, vbOKOnly, "CONFIRMATION")
                If (warningtype = 1) Then
                    TextBox2.Focus()
                ElseIf (warningtype = 2) Then
                    TextBox3.Focus()
                ElseIf (warningtype = 3) Then
                    TextBox4.Focus()
                ElseIf (warningtype = 4) Then
                    TextBox5.Focus()
                ElseIf (warningtype = 5) Then
                    TextBox6.Focus()
                End If
                ' Leaving here keeps Form2 from opening with an unreadable coefficient.
                Exit Sub
            End Try

            ProgressBar1.Value = 10
            Dim f2 As New Form2                 'new instanse. 
            ' As an owned form, Form2 stays in front of this form and is minimized and closed
            ' along with it.
            AddOwnedForm(f2)
            ' Show is not modal and returns at once, so the bar is reset to 0 straight away.
            f2.Show()
            ProgressBar1.Value = 0
        End If
    End Sub

    'save a set of condition
    Private Sub ButtonS_Click(sender As System.Object, e As System.EventArgs) Handles ButtonS.Click
        Dim message As String = ""
        SaveFileDialog1.Title = "SAVE"
        SaveFileDialog1.CheckPathExists = True
        SaveFileDialog1.RestoreDirectory = True
        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        Dim conditionFile As String
        If (result = System.Windows.Forms.DialogResult.OK) Then
            conditionFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        ' The check looks only at the last four characters of the trimmed name. It shows a
        ' warning, and the file is still written below.
        If (Strings.Right(Trim(conditionFile), 4) <> ".txt") Then
            MessageBox.Show("file extension error", "File name error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Dim Type1 As String                                 'the type of degree N
        Dim ch2E1 As String                                 'cordinate value of Energy
        Dim ch2E2 As String
        Dim ch2E3 As String

        If (RadioButton3.Checked = True) Then
            Type1 = "1"
            ch2E1 = Trim(TextBox2.Text)
            ch2E2 = Trim(TextBox3.Text)
            ch2E3 = ""
        ElseIf (RadioButton4.Checked = True) Then
            Type1 = "2"
            ch2E1 = Trim(TextBox4.Text)
            ch2E2 = Trim(TextBox5.Text)
            ch2E3 = Trim(TextBox6.Text)
        End If

        Dim str_output As String
        ' Produces one line with four fields. Linear 0.01 and 2.5 give "1,0.01,2.5,", with an
        ' empty last field; quadratic gives "2,a,b,c". ButtonR_Click reads this layout.
        str_output = Type1 + "," + ch2E1 + "," + ch2E2 + "," + ch2E3

        ' WriteAllText creates the file or overwrites an existing one.
        File.WriteAllText(conditionFile, str_output)

        message = "The condition has been output in the file. "
        MsgBox(message, vbOKOnly, "Saved")
    End Sub


    'load a set of condition
    Private Sub ButtonR_Click(sender As System.Object, e As System.EventArgs) Handles ButtonR.Click
        Dim message As String = ""
        OpenFileDialog1.Title = "READ FILE SELECTION"
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.RestoreDirectory = True
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        Dim conditionFile As String
        Dim str_input As String
        If (result = System.Windows.Forms.DialogResult.OK) Then
            conditionFile = OpenFileDialog1.FileName
            ' The whole file is read as one string, so a trailing newline stays in the last field
            ' until it is trimmed below.
            str_input = File.ReadAllText(conditionFile, System.Text.Encoding.Default)
        Else
            Exit Sub
        End If

        ' A linear file splits into four fields with the last one empty, and a quadratic file into
        ' four filled fields. Type 1 needs at least three fields and type 2 needs at least four,
        ' and a file with fewer is reported as unreadable.
        Dim readText() As String = str_input.Split(","c)

        Dim Type1 As Integer

        Try
            ' Going through CDbl accepts "1" or "1.0". CInt then rounds, so "1.5" would become 2.
            ' If conversion throws, Type1 keeps its default 0 and the Else branch below is
            ' reached.
            Type1 = CInt(CDbl(Trim(readText(0))))
        Catch ex As Exception
            message = "The degree of the equation is unreadable."
            MsgBox(message, vbOKOnly, "CONFIRMATION")
        End Try


        If (Type1 = 1 And readText.Length >= 3) Then
            ' The radio button is set first, then the unused coefficient set is cleared, so the
            ' form shows only the loaded degree's values.
            RadioButton3.Checked = True
            TextBox2.Text = Trim(readText(1))
            TextBox3.Text = Trim(readText(2))

            TextBox4.Text = ""
            TextBox5.Text = ""
            TextBox6.Text = ""
        ElseIf (Type1 = 2 And readText.Length >= 4) Then
            RadioButton4.Checked = True

            TextBox2.Text = ""
            TextBox3.Text = ""

            TextBox4.Text = Trim(readText(1))
            TextBox5.Text = Trim(readText(2))
            TextBox6.Text = Trim(readText(3))
        Else
            message = "The degree of the equation is unreadable."
            MsgBox(message, vbOKOnly, "CONFIRMATION")
        End If
    End Sub


End Class
