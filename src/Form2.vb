''' <summary>
''' Reads a comma-separated raw data file into the grid and turns each line's first field into an
''' energy, using a linear or a quadratic calibration. It then sorts the rows by that energy and
''' writes each measured column out as its own file. All settings come from Form1's controls, and
''' the whole job runs inside the Load handler, which ends with Me.Close(). The first line gives the
''' column labels used in the output names, and each later line holds a channel value followed by
''' one value per column.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim line As String
        Dim Data() As String
        Dim RawDataFilePath As String
        Dim RawDataFileName As String
        Dim DivDataFolderName As String
        Dim NewFolderName As String
        Dim NewDivFolderPathinMainFolder As String
        Dim FileNo As Integer
        Dim SeparateChar As Char() = {","c}
        Dim LinearEnergy As Boolean
        Dim MakeDivFolder As Boolean
        Dim DivFileName As String
        Dim Ex3FileName As String
        Dim AthenaFileName As String
        Dim CSVFileName As String
        Dim SW_Ex3 As System.IO.StreamWriter
        Dim SW_Athena As System.IO.StreamWriter
        Dim SW_CSV As System.IO.StreamWriter
        Dim RawDataExponential As String
        Dim Coef_p As Double
        Dim Coef_q As Double
        Dim Coef_r As Double
        Dim MakeEx3 As Boolean
        Dim MakeAthena As Boolean
        Dim MakeCSV As Boolean
        Dim Num_Col As Integer
        Dim Ex3FilePath As String = Nothing
        Dim AthenaFilePath As String = Nothing
        Dim CSVFilePath As String = Nothing
        Dim Str_Ex3 As String = Nothing
        Dim Str_Athena As String = Nothing
        Dim NewFilePathinNewFolder As String = Nothing

        ' Form1 must already hold the path, the folders, the calibration coefficients, the format
        ' choices and the atom and edge; CType to Double throws if a coefficient box holds text
        ' that does not convert.
        RawDataFilePath = Form1.TextBox8.Text
        RawDataFileName = System.IO.Path.GetFileNameWithoutExtension(RawDataFilePath)
        DivDataFolderName = Form1.TextBox7.Text
        NewFolderName = Form1.TextBox1.Text
        MakeDivFolder = Form1.MakeDivFolder.Checked
        LinearEnergy = Form1.RadioButton3.Checked
        ' RadioButton3 picks E = p*x + q from TextBox2 and TextBox3; otherwise E = p*x^2 + q*x + r
        ' uses TextBox4 to TextBox6, and Coef_r stays 0 in the linear case.
        If LinearEnergy = True Then
            Coef_p = CType(Form1.TextBox2.Text, Double)
            Coef_q = CType(Form1.TextBox3.Text, Double)
        Else
            Coef_p = CType(Form1.TextBox4.Text, Double)
            Coef_q = CType(Form1.TextBox5.Text, Double)
            Coef_r = CType(Form1.TextBox6.Text, Double)
        End If

        MakeEx3 = Form1.CheckBox3.Checked
        MakeAthena = Form1.CheckBox4.Checked
        MakeCSV = Form1.CheckBox5.Checked
        Dim AbsAtom As String = Form1.ComboBox1.Text
        Dim Edge As String = Form1.ComboBox2.Text
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader( _
            RawDataFilePath, System.Text.Encoding.Default)

        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()
        'Add the appropriate # of columns to the DataGridView to display the data

        FileNo = -1

        ' FileNo is -1 only before the first line, so the column setup below runs once and the
        ' first line fixes Num_Col; after that, FileNo holds the index of the row just added.
        Do While sr.Peek >= 0
            line = sr.ReadLine()
            Data = line.Split(SeparateChar)

            If FileNo = -1 Then
                Num_Col = Data.Length
                ' The loop runs to Num_Col inclusive, which adds one column after the data fields
                ' to hold the computed energy, typed Double so the sort compares numbers; a first
                ' line with 4 fields gives ch0, y1, y2, y3 and E4.
                For i As Integer = 0 To Num_Col
                    If i = 0 Then
                        DataGridView1.Columns.Add("column" + CStr(i), "ch" + CStr(i))
                        DataGridView1.Columns(i).ValueType = GetType(String)
                    ElseIf i = Num_Col Then
                        DataGridView1.Columns.Add("column" + CStr(i), "E" + CStr(i))
                        DataGridView1.Columns(i).ValueType = GetType(Double)
                    Else
                        DataGridView1.Columns.Add("column" + CStr(i), "y" + CStr(i))
                        DataGridView1.Columns(i).ValueType = GetType(String)
                    End If
                Next

            End If

            FileNo = DataGridView1.Rows.Add()

            Try
                For j As Integer = 0 To Num_Col - 1
                    DataGridView1(j, FileNo).Value = Data(j)
                Next
            Catch ex As IndexOutOfRangeException
                ' A line with fewer fields than the first still ends the load, but the raw file
                ' is not left open.
                sr.Close()
                Throw
            End Try

            ' A line whose first field is empty, such as the label line, gets no energy. Otherwise
            ' the field goes through Double and back to String, so 1E3 becomes 1000 before the
            ' calibration; a field that does not convert stops the load with a message.
            If Data(0) <> "" Then
                Try
                    RawDataExponential = CType(CType(Data(0), Double), String)
                Catch ex As Exception
                    MsgBox("Charactor strings is included in the raw data file. ", MsgBoxStyle.OkOnly, "Check raw data file")
                    sr.Close()
                    Me.Close()
                    Exit Sub
                End Try
                If LinearEnergy = True Then
                    ' Example: with p = 2 and q = 100, a channel of 3 gives 106; the quadratic
                    ' form with p = 1, q = 2 and r = 3 gives 9 + 6 + 3 = 18.
                    DataGridView1(Num_Col, FileNo).Value = Coef_p * CType(RawDataExponential, Double) + _
                    Coef_q
                Else
                    DataGridView1(Num_Col, FileNo).Value = (Coef_p * CType(RawDataExponential, Double) ^ 2) + (Coef_q * CType(RawDataExponential, Double)) + Coef_r
                End If
            End If
        Loop
        sr.Close()

        ' RowCount includes the label row and the blank new row, so two or fewer rows means there
        ' are no data lines; with five data lines it is 7, and the k loop below runs from 1 to 5.
        Dim LineNo As Integer = DataGridView1.RowCount
        If LineNo <= 2 Then
            MsgBox("No data in the raw data file", MsgBoxStyle.OkOnly, "Break")
            Me.Close()

        Else
            ' Row 0 must stay first after sorting, since its cells are read below as file name
            ' labels: it has no energy, and the comparer puts an empty value before any number.
            ' The blank new row stays last.
            DataGridView1.Sort(New EnergyComparer(Num_Col))


            Form1.ProgressBar1.Value = 20

            NewDivFolderPathinMainFolder = DivDataFolderName & "\" & NewFolderName
            System.IO.Directory.CreateDirectory(NewDivFolderPathinMainFolder)
            Form1.ProgressBar1.Value = 30

            Dim ProgressElem As Double, ProgressVal As Integer
            Dim ProgressNumber As Integer = 0
            ' Each pass handles one measured column, from 1 to Num_Col-1; column 0 (channel) and
            ' column Num_Col (energy) are never written as files of their own.
            For FileNo = 1 To Num_Col - 1
                If MakeDivFolder = True Then
                    ' Row 0 holds the label line, so its trimmed cell names the output as the raw
                    ' file name, an underscore and the label; with MakeDivFolder, each column also
                    ' gets its own subfolder of that name.
                    NewFilePathinNewFolder = NewDivFolderPathinMainFolder & "\" & RawDataFileName & "_" & Trim(DataGridView1(FileNo, 0).Value)
                    System.IO.Directory.CreateDirectory(NewFilePathinNewFolder)
                Else
                    NewFilePathinNewFolder = NewDivFolderPathinMainFolder
                End If

                DivFileName = RawDataFileName & "_" & Trim(DataGridView1(FileNo, 0).Value)
                If MakeEx3 = True Then
                    Ex3FileName = DivFileName & ".ex3"
                    Str_Ex3 = CreateEx3Header(AbsAtom, Edge)
                    ' WriteAllText creates or overwrites the file, so each run starts the file
                    ' fresh with the header before the data lines are appended.
                    System.IO.File.WriteAllText(NewFilePathinNewFolder & "\" & Ex3FileName, Str_Ex3)
                End If

                If MakeAthena = True Then
                    AthenaFileName = DivFileName & ".athena"
                    Str_Athena = CreateAthenaHeader()
                    System.IO.File.WriteAllText(NewFilePathinNewFolder & "\" & AthenaFileName, Str_Athena)


                End If

                If MakeCSV = True Then
                    CSVFileName = DivFileName & ".csv"
                End If


                If MakeEx3 = True Then
                    ' Append mode keeps the header written above. The CSV has no header, so it is
                    ' opened anew and replaces an existing CSV of the same name.
                    SW_Ex3 = New System.IO.StreamWriter((NewFilePathinNewFolder & "\" & Ex3FileName), True, System.Text.Encoding.Default)
                End If

                If MakeAthena = True Then
                    SW_Athena = New System.IO.StreamWriter((NewFilePathinNewFolder & "\" & AthenaFileName), True, System.Text.Encoding.Default)

                End If

                If MakeCSV = True Then
                    SW_CSV = New System.IO.StreamWriter((NewFilePathinNewFolder & "\" & CSVFileName), False, System.Text.Encoding.Default)
                End If


                ' k skips row 0 (labels) and stops before the blank new row; each line pairs the
                ' sorted energy with this column's value, tab-separated for .ex3, space-padded for
                ' .athena and comma-separated for .csv.
                For k As Integer = 1 To LineNo - 2
                    If MakeEx3 = True Then
                        line = DataGridView1(Num_Col, k).Value & vbTab & DataGridView1(FileNo, k).Value
                        SW_Ex3.WriteLine(line)
                    End If
                    If MakeAthena = True Then
                        line = "   " & DataGridView1(Num_Col, k).Value & "    " & DataGridView1(FileNo, k).Value
                        SW_Athena.WriteLine(line)

                    End If

                    If MakeCSV = True Then
                        line = DataGridView1(Num_Col, k).Value & "," & DataGridView1(FileNo, k).Value
                        SW_CSV.WriteLine(line)
                    End If
                Next

                If MakeEx3 = True Then
                    ' Writing vbCrLf with WriteLine leaves a blank line before the closing tag,
                    ' which ends the section that the header's [EX_BEGIN] opened.
                    line = vbCrLf & "[EX_END]"
                    SW_Ex3.WriteLine(line)
                End If

                If MakeEx3 = True Then
                    SW_Ex3.Close()
                End If
                If MakeAthena = True Then
                    SW_Athena.Close()
                End If
                If MakeCSV = True Then
                    SW_CSV.Close()
                End If

                ' The bar rises from 40 in steps of 10 as the columns pass a threshold. The
                ' threshold starts at a sixth of the column count and doubles each time it is
                ' crossed, and the bar is not set on the pass that crosses it. With 12 columns the
                ' threshold is 2: passes 1–2 show 40, pass 4 shows 50, passes 6–8 show 60, passes
                ' 10–12 show 70, and then the bar is set to 100.
                ProgressNumber = ProgressNumber + 1
                If ProgressNumber = 1 Then
                    ProgressElem = ((Num_Col - 1) / 6)
                    ProgressVal = 40
                End If
                If ProgressNumber <= (ProgressElem) Then
                    Form1.ProgressBar1.Value = ProgressVal
                Else
                    ProgressElem = ProgressElem + ProgressElem
                    ProgressVal = ProgressVal + 10
                End If

            Next
            Form1.ProgressBar1.Value = 100

            MsgBox("Raw data has been diveded successfully. ", MsgBoxStyle.OkOnly, "Completed")
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Orders the grid rows by the energy column as numbers, the same under Mono as on .NET.
    ''' </summary>
    Private Class EnergyComparer
        Implements System.Collections.IComparer
        Private ReadOnly EnergyCol As Integer

        Public Sub New(ByVal EnergyCol As Integer)
            Me.EnergyCol = EnergyCol
        End Sub

        ''' <summary>
        ''' DataGridView.Sort passes DataGridViewRow objects, and Comparer.Default then compares
        ''' their boxed Double energies as numbers.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return System.Collections.Comparer.Default.Compare(CType(x, DataGridViewRow).Cells(EnergyCol).Value, _
                                                               CType(y, DataGridViewRow).Cells(EnergyCol).Value)
        End Function
    End Class
End Class
