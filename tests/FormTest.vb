<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test of the program's Form1 default instance, the one that Form2 reads, shown anew for each
''' test, with a new folder for its files. Run answers the modal windows that an action opens: a
''' timer started before the action ticks inside their modal loop.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Form1 As DXAFS_FileDivider.Form1
    Protected ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName

    Protected Sub New()
        Form1 = DXAFS_FileDivider.My.MyProject.Forms.Form1
        Form1.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DXAFS_FileDivider.My.MyProject.Forms.Form1 = Nothing
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>
    ''' Writes the lines as raw.csv in the test's folder and returns its path.
    ''' </summary>
    Protected Function RawFile(ParamArray lines As String()) As String
        Dim raw As String = Path.Combine(Dir, "raw.csv")
        File.WriteAllLines(raw, lines)
        Return raw
    End Function

    ''' <summary>
    ''' Runs the action, such as a click, and returns the titles of the modal windows it opened.
    ''' Given a path, a file dialog gets it as the file name, and each window's Open, Save or OK
    ''' button is pressed; else each window is closed.
    ''' </summary>
    Protected Function Run(action As Action, Optional path As String = Nothing) As List(Of String)
        Dim titles As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If Not f.Modal OrElse Not f.Visible Then Continue For
                        titles.Add(f.Text)
                        Dim name As ComboBox = Controls(Of ComboBox)(f).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        Dim ok As Button = Controls(Of Button)(f).FirstOrDefault(Function(b) {"Open", "Save", "OK"}.Contains(b.Text.Replace("&", "")))
                        If path IsNot Nothing AndAlso ok IsNot Nothing Then
                            If name IsNot Nothing Then name.Text = path
                            ok.PerformClick()
                        Else
                            f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Application.DoEvents()
        Return titles
    End Function

    Private Function Controls(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) Controls(Of T)(c).Concat(If(TypeOf c Is T, {CType(c, T)}, {})))
    End Function
End Class
