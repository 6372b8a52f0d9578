''' <summary>
''' Runs the jobs of Piers through a real Form1 under Mono and Xvfb. A Windows Forms timer on the
''' same thread answers the form's dialogs; the run ends by printing "N passed, N failed".
''' </summary>
Module Tests
    ' A path to type into the next file dialog, or Nothing to cancel it.
    ReadOnly Answers As New Queue(Of String)
    ' The file name each file dialog showed, and the text of each message box.
    ReadOnly Presets As New List(Of String)
    ReadOnly Messages As New List(Of String)
    Dim Work As String

    Function Main(args As String()) As Integer
        ' With the argument "exit" the program only opens a form and clicks Button2, for
        ' ExitEndsTheProgram to run as a child process. Reaching Return 3 means the click did not
        ' end the process, and the child test then fails on the exit code.
        If args.Length > 0 AndAlso args(0) = "exit" Then
            Click(Open(), "Button2")
            Return 3
        End If
        ' The timer ticks on this thread while a modal dialog runs its own message loop, so
        ' AnswerDialog can close dialogs that Form1 is waiting on. It checks every 50 ms.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf AnswerDialog
        timer.Start()
        Dim passed = 0, failed = 0
        ' Tests run in this order. Each one gets a fresh work folder, empty queues and the
        ' invariant culture, so no test depends on what an earlier one left behind.
        For Each test As Action In New Action() {AddressOf Start, AddressOf GeneratePiers, AddressOf TallerSouthPillarStartsBack, AddressOf GenerateAssemblyFixture,
                AddressOf GenerateHoleMask, AddressOf FieldCheck, AddressOf SaveParameters, AddressOf LoadParameters,
                AddressOf CancelWritesAndLoadsNothing, AddressOf RestoreParameters, AddressOf ExitEndsTheProgram}
            Work = Path.Combine(Path.GetTempPath(), "piers-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Work)
            Answers.Clear() : Presets.Clear() : Messages.Clear()
            ' This reset is needed because GeneratePiers switches the thread to de-DE. Without it,
            ' later tests would parse and write numbers with a comma separator.
            Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
            Try
                test()
                passed += 1
                Console.WriteLine("PASS " & test.Method.Name)
            Catch ex As Exception
                failed += 1
                Console.WriteLine("FAIL " & test.Method.Name & ": " & ex.Message)
            End Try
            ' Forms left open by a test are disposed, so the next test's AnswerDialog never finds
            ' them. ToArray copies the list first, since disposing changes OpenForms during the
            ' loop.
            For Each f In Application.OpenForms.OfType(Of Form)().ToArray()
                f.Dispose()
            Next
            Directory.Delete(Work, True)
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    Sub AnswerDialog(sender As Object, e As EventArgs)
        ' Every visible form other than Form1 is treated as a dialog to answer.
        For Each dialog In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Visible AndAlso TypeOf f IsNot Form1).ToArray()
            Dim buttons = dialog.Controls.OfType(Of Button)()
            ' A form with an editable combo box is taken as a file dialog, whose file-name text is
            ' the preset. A drop-down-list combo does not count. Any other dialog is handled as a
            ' message box.
            Dim name = dialog.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
            If name Is Nothing Then
                ' Mono's message box draws its text rather than showing it in a control.
                Messages.Add(CStr(dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog)))
                ' First throws if the box has no OK button.
                buttons.First(Function(b) b.Text = "OK").PerformClick()
            Else
                Presets.Add(name.Text)
                ' An empty queue cancels the dialog, just as a queued Nothing does.
                Dim answer = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
                If answer Is Nothing Then
                    buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    name.Text = answer
                    ' One click covers both kinds of dialog: the save dialog's Save button or the
                    ' open dialog's Open button.
                    buttons.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                End If
            End If
        Next
    End Sub

    Function Open() As Form
        Dim f As New Form1
        f.Show()
        ' DoEvents lets the new form handle its pending show messages before a test reads or
        ' clicks its controls.
        Application.DoEvents()
        Return f
    End Function

    Function Box(f As Form, name As String) As Control
        ' The search goes through nested containers. An unknown name makes the (0) index throw,
        ' which fails the test.
        Return f.Controls.Find(name, True)(0)
    End Function

    Sub Click(f As Form, name As String)
        CType(Box(f, name), Button).PerformClick()
    End Sub

    ' The numbers in a line, each as plain as it goes ("25.00" is "25"), joined by spaces.
    Function Nums(line As String) As String
        ' For example, "translate([11.89230, -1.00])" gives "11.8923 -1". Parsing and formatting
        ' follow the thread culture, which Main sets to invariant before each test.
        Return String.Join(" ", Text.RegularExpressions.Regex.Matches(line, "-?\d+(\.\d+)?").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) Decimal.Parse(m.Value).ToString("0.####")))
    End Function

    ' Clicks a generating button with a file name to answer its dialog, and returns the lines written.
    Function Generate(f As Form, button As String) As String()
        ' The output path comes from the button name, for example Work\Button1.SCAD.
        Dim file = Path.Combine(Work, button & ".SCAD")
        ' The old file is deleted so the read below cannot pass on output left by an earlier
        ' click. Presets is cleared so the check sees only this click's dialog.
        IO.File.Delete(file) : Presets.Clear()
        Answers.Enqueue(file)
        Click(f, button)
        ' Exactly one file dialog, preset to "*.SCAD", and no message box must appear.
        Check(Presets.SequenceEqual({"*.SCAD"}) AndAlso Messages.Count = 0, "dialogs: " & String.Join(",", Presets.Concat(Messages)))
        ' If the form wrote nothing, ReadAllLines throws and the test fails.
        Return IO.File.ReadAllLines(file)
    End Function

    ' The X and Y of the first translate of each set.
    Function SetStarts(lines As String()) As String
        ' For each "//Pillar Set" header this takes the first two numbers of the next line. For
        ' example, "translate([25.00, 1.00, 1.00])" gives "25 1".
        Return String.Join(";", Enumerable.Range(0, lines.Length).Where(Function(i) lines(i).StartsWith("//Pillar Set")).Select(Function(i) Nums(lines(i + 1).Replace("translate", "")).Split(" "c).Take(2)).Select(Function(xy) String.Join(" ", xy)))
    End Function

    Sub Check(ok As Boolean, what As String)
        ' The exception message is what Main prints after FAIL.
        If Not ok Then Throw New Exception(what)
    End Sub

    Sub Start()
        Check(GetType(Form1).Assembly.EntryPoint.DeclaringType Is GetType(Form1), "Form1 is not the start")
        Dim f = Open()
        Check(Box(f, "Label12").Text = "Version 0.01  03SEP22", Box(f, "Label12").Text)
    End Sub

    Sub GeneratePiers()
        Dim f = Open()
        Dim lines = Generate(f, "Button1")
        Check(Box(f, "Notes").Text = "Pier Generation Process Complete", Box(f, "Notes").Text)
        Dim first = Array.IndexOf(lines, "//Pillar Set1")
        ' These are the 22 lines after the first set header, each reduced to its numbers. A line
        ' with no numbers gives an empty entry, shown as ";;".
        Dim set1 = String.Join(";", lines.Skip(first + 1).Take(22).Select(AddressOf Nums))
        Check(set1 = "0 1 1;0 90 0;20 1;0 1 1;0 1 0.5;1.5 18 1;0 19 1;0 90 0;20 1;1.5;;0 1;1.5 1;11.8923 19;10.3923 19;0 1;1.5;;0 19;1.5 19;11.8923 1;10.3923 1", set1)
        ' There are sixteen sets, eight per row at 25 mm steps, with rows 30 mm apart. For
        ' example, i = 9 gives "25 31".
        Dim starts = String.Join(";", Enumerable.Range(0, 16).Select(Function(i) (i Mod 8) * 25 & " " & 1 + (i \ 8) * 30))
        Check(SetStarts(lines) = starts, SetStarts(lines))
        ' Where the decimal separator is a comma, the same file is written.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim again = Generate(Open(), "Button1")
        ' Every line but the first must match the invariant-culture output. On failure the message
        ' shows two lines from the German run.
        Check(again.Skip(1).SequenceEqual(lines.Skip(1)), String.Join(";", again.Skip(20).Take(2)))
    End Sub

    Sub TallerSouthPillarStartsBack()
        Dim f = Open()
        Box(f, "TextBox1").Text = "25.00"
        Dim lines = Generate(f, "Button1")
        Dim first = Array.IndexOf(lines, "//Pillar Set1")
        ' Of the nine lines after the header, those that rotate are dropped, leaving the pillar
        ' translates and sizes.
        Dim pillars = String.Join(";", lines.Skip(first + 1).Take(9).Where(Function(l) Not l.Contains("rotate")).Select(AddressOf Nums))
        Check(pillars = "-5 1 1;25 1;0 1 1;0 1 0.5;1.5 18 1;0 19 1;20 1", pillars)
        ' Each set takes 25 + 5 mm, and a row ends where the next set would pass 200 - 5 - 25.
        Dim starts = String.Join(";", Enumerable.Range(0, 16).Select(Function(i) (i Mod 6) * 30 - 5 & " " & 1 + (i \ 6) * 30))
        Check(SetStarts(lines) = starts, SetStarts(lines))
    End Sub

    Sub GenerateAssemblyFixture()
        Dim f = Open()
        Dim lines = Generate(f, "Button7")
        Check(Box(f, "Notes").Text = "Pier Assembly Fixture Generation Process Complete", Box(f, "Notes").Text)
        Check(lines.Contains("difference()") AndAlso lines.Contains("cube([190.00, 30.00, 5.00]);"), "no block")
        Dim holes = String.Join(";", lines.Where(Function(l) l.Contains("translate") OrElse l.Contains("cylinder")).Select(AddressOf Nums))
        ' There are 19 pairs of holes, 10 mm apart, at y 6 and y 24. Each translate is followed by
        ' its cylinder, and i = 18 puts the last pair at x 185.
        Dim expected = String.Join(";", Enumerable.Range(0, 19).Select(Function(i) $"{5 + 10 * i} 6 0;5.1 1.375;{5 + 10 * i} 24 0;5.1 1.375"))
        Check(holes = expected, holes)
        ' One set takes the whole East-West length as its spacing.
        Box(f, "TextBox11").Text = "1"
        holes = String.Join(";", Generate(f, "Button7").Where(Function(l) l.Contains("translate")).Select(AddressOf Nums))
        ' The two holes in each row are 150 mm apart, the default East-West length in TextBox8.
        Check(holes = "5 6 0;5 24 0;155 6 0;155 24 0", holes)
    End Sub

    Sub GenerateHoleMask()
        Dim f = Open()
        Dim lines = Generate(f, "Button6")
        Check(Box(f, "Notes").Text = "Pier Hole Mask Generation Process Complete", Box(f, "Notes").Text)
        Dim holes = String.Join(";", lines.Where(Function(l) l.Contains("translate") OrElse l.Contains("cylinder")).Select(AddressOf Nums))
        ' The mask has a single row of holes at y 6, each cylinder giving "10 1.375".
        Dim expected = String.Join(";", Enumerable.Range(0, 19).Select(Function(i) $"{5 + 10 * i} 6 0;10 1.375"))
        Check(holes = expected, holes)
        Box(f, "TextBox11").Text = "1"
        holes = String.Join(";", Generate(f, "Button6").Where(Function(l) l.Contains("translate")).Select(AddressOf Nums))
        Check(holes = "5 6 0;155 6 0", holes)
    End Sub

    Sub FieldCheck()
        Dim f = Open()
        For Each button In {"Button1", "Button7", "Button6"}
            ' With a non-numeric length, each button must show only the message and must neither
            ' open a file dialog nor write a file.
            Box(f, "TextBox8").Text = "abc"
            Presets.Clear() : Messages.Clear()
            Click(f, button)
            Check(Messages.SequenceEqual({"East-West Length Is Not numeric"}), button & ": " & String.Join(",", Messages))
            Check(Presets.Count = 0 AndAlso Not IO.File.Exists(Path.Combine(Work, button & ".SCAD")), button & " asked for or wrote a file")
            Box(f, "TextBox8").Text = "150.00"
            ' Messages is cleared because Generate requires that no message box appeared.
            Messages.Clear()
            Generate(f, button)
        Next
    End Sub

    Sub SaveParameters()
        Dim f = Open()
        ' An empty TextBox9 is saved as NULL, as the expected text below shows.
        Box(f, "TextBox9").Text = ""
        Dim file = Path.Combine(Work, "p.CFG")
        Answers.Enqueue(file)
        Click(f, "Button3")
        Check(Presets.SequenceEqual({"*.CFG"}) AndAlso Messages.Count = 0, "dialogs: " & String.Join(",", Presets.Concat(Messages)))
        Check(Box(f, "Notes").Text = "Parameters Saved To " & file, Box(f, "Notes").Text)
        ' An ordinal sort makes the check independent of write order. "TextBox10|" sorts before
        ' "TextBox1|" because '0' comes before '|'.
        Dim saved = String.Join(";", IO.File.ReadAllLines(file).OrderBy(Function(l) l, StringComparer.Ordinal))
        Check(saved = "TextBox10|5.00;TextBox11|16;TextBox14|30.00;TextBox15|2.00;TextBox1|20.00;TextBox2|0.75;TextBox3|20.00;TextBox4|20.00;TextBox5|200.00;TextBox6|200.00;TextBox7|1.50;TextBox8|150.00;TextBox9|NULL", saved)
    End Sub

    Sub LoadParameters()
        Dim f = Open()
        Dim file = Path.Combine(Work, "p.CFG")
        ' The line with no '|' must be reported, with its text appended to the message, while the
        ' valid lines around it still load.
        IO.File.WriteAllText(file, "TextBox5|123.00" & vbCrLf & "no delimiter" & vbCrLf & "TextBox11|8" & vbCrLf & "TextBox9|NULL" & vbCrLf)
        Answers.Enqueue(file)
        Click(f, "Button4")
        Check(Presets.SequenceEqual({"*.CFG"}), "dialogs: " & String.Join(",", Presets))
        Check(Messages.SequenceEqual({"Illegal Configuration Input Lineno delimiter"}), String.Join(",", Messages))
        Dim boxes = String.Join(" ", {"TextBox5", "TextBox11", "TextBox9", "TextBox1"}.Select(Function(n) Box(f, n).Text))
        ' TextBox1 is absent from the file, so it keeps its default.
        Check(boxes = "123.00 8 NULL 20.00", boxes)
    End Sub

    Sub CancelWritesAndLoadsNothing()
        Dim f = Open()
        Box(f, "TextBox5").Text = "123.00"
        For Each button In {"Button1", "Button3", "Button4"}
            ' Each queued Nothing cancels that button's file dialog.
            Answers.Enqueue(Nothing)
            Click(f, button)
        Next
        Check(Presets.Count = 3 AndAlso Messages.Count = 0, "dialogs: " & String.Join(",", Presets.Concat(Messages)))
        ' After three cancels the folder stays empty and the box keeps its typed value.
        Check(Directory.GetFiles(Work).Length = 0 AndAlso Box(f, "TextBox5").Text = "123.00", "a file was written or loaded")
    End Sub

    Sub RestoreParameters()
        Dim f = Open()
        Dim names = {"TextBox1", "TextBox2", "TextBox3", "TextBox4", "TextBox5", "TextBox6", "TextBox7", "TextBox8", "TextBox9", "TextBox10", "TextBox11", "TextBox14", "TextBox15"}
        ' The defaults are read from a fresh form before every box is overwritten with "9".
        Dim defaults = String.Join(" ", names.Select(Function(n) Box(f, n).Text))
        For Each n In names
            Box(f, n).Text = "9"
        Next
        Click(f, "Button5")
        Check(String.Join(" ", names.Select(Function(n) Box(f, n).Text)) = defaults, "not restored")
        ' TextBox9's default is "0.00", although an empty TextBox9 is saved as NULL.
        Check(defaults = "20.00 0.75 20.00 20.00 200.00 200.00 1.50 150.00 0.00 5.00 16 30.00 2.00", defaults)
    End Sub

    Sub ExitEndsTheProgram()
        ' This starts the same assembly under mono in "exit" mode. The path is quoted so spaces
        ' survive.
        Dim child = Process.Start(New ProcessStartInfo("mono", """" & GetType(Tests).Assembly.Location & """ exit") With {.UseShellExecute = False})
        ' WaitForExit returns False if the child is still running after 60 seconds.
        Check(child.WaitForExit(60000), "still running")
        ' Exit code 0 must come from Button2 ending the program; Main's own exit-mode return would
        ' give 3.
        Check(child.ExitCode = 0, "exit code " & child.ExitCode)
    End Sub
End Module
