''' <summary>
''' Go as the program joins it: Form1's Go opens Form2, which splits the raw file.
''' </summary>
Public Class GoTests
    Inherits FormTest

    ''' <summary>
    ''' Fills the raw file, output folder and folder name "raw", then clicks Go. Run closes each
    ''' modal window and returns their titles.
    ''' </summary>
    Private Function Go(ParamArray lines As String()) As List(Of String)
        Form1.TextBox8.Text = RawFile(lines)
        Form1.TextBox7.Text = Dir
        Form1.TextBox1.Text = "raw"
        Return Run(AddressOf Form1.Button1.PerformClick)
    End Function

    ''' <summary>
    ''' The energies are out of order, so the output shows the sort.
    ''' </summary>
    Private Shared ReadOnly Raw As String() = {",a,b,c", "100,1.0,2.0,3.0", "102,1.2,2.2,3.2", "101,1.1,2.1,3.1"}

    <Fact>
    Sub LinearConversionWritesEachFormatInEachFolderInEnergyOrder()
        Form1.CheckBox4.Checked = True
        Form1.CheckBox5.Checked = True
        Form1.ComboBox1.SelectedItem = "Fe"
        Form1.ComboBox2.SelectedItem = "K"
        Form1.TextBox2.Text = "2"
        Form1.TextBox3.Text = "100"
        ' TextBox2 is the slope. For example, energy 101 gives 2×101+100 = 302, written between
        ' the 100 (300) and 102 (304) rows.
        Assert.Equal({"Completed"}, Go(Raw))

        For Each column As String In {"a1", "b2", "c3"}
            ' In "a1", 'a' is the channel name and '1' is the integer part of its values.
            Dim label As String = column(0), y As String = column(1)
            Dim stem As String = Path.Combine(Dir, "raw", "raw_" & label, "raw_" & label)
            Dim ex3 As String() = File.ReadAllLines(stem & ".ex3")
            Assert.Contains("*EX_ATOM=Fe", ex3)
            Assert.Contains("*EX_EDGE=K", ex3)
            Assert.Equal({"300" & vbTab & y & ".0", "302" & vbTab & y & ".1", "304" & vbTab & y & ".2", "", "[EX_END]"},
                         ex3.SkipWhile(Function(l) l <> "[EX_BEGIN]").Skip(1))
            ' The first two .athena lines are a header, and the data is fixed-width.
            Assert.Equal({"   300    " & y & ".0", "   302    " & y & ".1", "   304    " & y & ".2"}, File.ReadAllLines(stem & ".athena").Skip(2))
            Assert.Equal({"300," & y & ".0", "302," & y & ".1", "304," & y & ".2"}, File.ReadAllLines(stem & ".csv"))
        Next

        ' Go again into the same folder replaces the CSV rather than adding to it.
        Assert.Equal({"Completed"}, Go(Raw))
        Assert.Equal(3, File.ReadAllLines(Path.Combine(Dir, "raw", "raw_a", "raw_a.csv")).Length)
    End Sub

    <Fact>
    Sub QuadraticConversionSortsEnergiesLessThanOneApartIntoTheNewFolder()
        Form1.RadioButton2.Checked = True
        Form1.CheckBox3.Checked = False
        Form1.CheckBox5.Checked = True
        Form1.RadioButton4.Checked = True
        Form1.TextBox4.Text = "1E-05"
        Form1.TextBox5.Text = "0.5"
        Form1.TextBox6.Text = "7000"
        ' 1E-05·100²+0.5·100+7000 = 7050.1, and 101 gives 7050.60201. The results are less than
        ' one apart.
        Assert.Equal({"Completed"}, Go(Raw))

        Dim lines As String()() = File.ReadAllLines(Path.Combine(Dir, "raw", "raw_b.csv")).Select(Function(l) l.Split(","c)).ToArray()
        Assert.Equal({"2.0", "2.1", "2.2"}, lines.Select(Function(l) l(1)))
        Dim energies As Double() = {7050.1, 7050.60201, 7051.10404}
        For i As Integer = 0 To 2
            ' Compared to six decimal places.
            Assert.Equal(energies(i), Double.Parse(lines(i)(0)), 6)
        Next
        ' Each channel's CSV sits directly in the new folder, not in a per-channel subfolder.
        Assert.False(Directory.Exists(Path.Combine(Dir, "raw", "raw_b")))
    End Sub

    <Fact>
    Sub RawFileWithTextForAChannelOrNoDataWritesNothing()
        Form1.TextBox2.Text = "2"
        Form1.TextBox3.Text = "100"
        Form1.CheckBox3.Checked = False
        Form1.CheckBox5.Checked = True
        ' "ch1" where an energy belongs is rejected, and a header with no data rows gives "Break".
        ' Neither case creates the output folder.
        Assert.Equal({"Check raw data file"}, Go(",a,b,c", "100,1.0,2.0,3.0", "ch1,1.1,2.1,3.1"))
        Assert.Equal({"Break"}, Go(",a,b,c"))
        Assert.False(Directory.Exists(Path.Combine(Dir, "raw")))
    End Sub
End Class
