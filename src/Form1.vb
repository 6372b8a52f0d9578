' Collects pier dimensions from the form's text boxes and radio buttons, stores them in Decimal
' fields, and writes OpenSCAD scripts from them: flat-lying pillar pairs with a flat brace and two
' crossing diagonal braces, a drilled assembly-fixture block, and a single-row hole mask. Each
' generate button first calls ValidateFormFields and calls its writer only when ErrorFlag is still
' False, because the writers read nothing from the controls and rely on the fields it fills.
' Settings can be saved to and restored from a text file of Name|Value lines keyed by control
' name. Every file routine opens, writes and closes VB file number 1 itself, so each must close it
' before another routine reopens it.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Public Class Form1
    'Dimensions of House Segments

    Dim ErrorFlag As Boolean
    Dim HouseWidth As Decimal
    Dim HouseLength As Decimal
    Dim WallHeight As Decimal
    Dim SubstrateThickness As Decimal
    Dim RoofStyle As String
    ''' <summary>
    ''' Shown in Label12 when the form loads.
    ''' </summary>
    Dim Version As String = "Version 0.01  03SEP22"
    ''' <summary>
    ''' Path of the file most recently chosen in a save or open dialog; each file routine overwrites
    ''' it before use, and the status messages echo it.
    ''' </summary>
    Dim OFID As String
    Dim crlf As String = vbCrLf
    Dim LeftEndBevel As Decimal
    Dim RightEndBevel As Decimal
    Dim ShingleWidth As Decimal
    Dim ShingleHeight As Decimal
    Dim HorizontalOffset As Decimal
    Dim BoardsPerRun As Integer
    Dim I As Integer
    Dim J As Integer
    Dim K As Integer
    Dim L As Integer
    Dim CurrentY As Decimal
    Dim VerticalOffset As Decimal
    Dim BraceVerticalOffset As Decimal
    Dim AssemblyFixtureHeight As Decimal
    Dim XValuesTop(5) As Decimal
    Dim YValuesTop(5) As Decimal
    ''' <summary>
    ''' Declared with upper bound 5, so indexes 0 to 5 exist; the brace code fills only 1 to 5, five
    ''' polygon corners of which the fifth repeats the first to close the outline.
    ''' </summary>
    Dim XValuesBottom(5) As Decimal
    Dim YValuesBottom(5) As Decimal
    Dim ShinglePitch As Decimal
    Dim ShingleThickness As Decimal
    Dim SeamHeight As Decimal
    Dim SectionWidth As Decimal
    Dim ThisCosine As Decimal
    Dim ThisSin As Decimal
    Dim RoofPitch As String
    Dim BrickWidth As Decimal
    Dim BrickHeight As Decimal
    Dim BrickThickness As Decimal
    Dim MortarWidth As Decimal
    Dim LogDiameter As Decimal
    Dim LogOffset As Decimal
    Dim LogOverlap As Decimal
    Dim CircleX(9) As Decimal
    Dim CircleY(9) As Decimal
    ''' <summary>
    ''' Each field from here to PillarSize is assigned by ValidateFormFields from its text box and
    ''' read by the generators; a field keeps its last assigned value until ValidateFormFields
    ''' assigns it again.
    ''' </summary>
    Dim SouthPillarHeight As Decimal
    Dim NorthPillarHeight As Decimal
    Dim AdditionalPillarSpace As Decimal
    Dim DiagonalBraceAngle As Decimal
    Dim BuildPlateWidth As Decimal
    Dim BuildPlateLength As Decimal
    Dim BraceHeight As Decimal
    Dim NorthSouthDistance As Decimal
    Dim EastWestLength As Decimal
    Dim PillarSize As Decimal
    ''' <summary>
    ''' Declared with no type, so these three are Object; arithmetic on them is resolved at run
    ''' time, and their value type follows whatever was last assigned, Integer after xoffset = 0 and
    ''' Decimal once a Decimal is added.
    ''' </summary>
    Dim xoffset
    Dim yoffset
    Dim MaxPillarHeight
    Dim NumberOfPillarSets As Integer
    ''' <summary>
    ''' Set by ValidateFormFields to Circular or Rectangular from RadioButton1 or RadioButton2, or
    ''' left as Undefined when neither is checked; the generators only print it into the script.
    ''' </summary>
    Dim PillarType As String
    Dim ClapBoardHeight As Decimal
    Dim ClapBoardAngle As Decimal
    ''' <summary>
    ''' Holds the tangent of DiagonalBraceAngle, not the angle itself; ThisDisplacement multiplies
    ''' it by the brace span to get how far a diagonal brace's far end shifts along X.
    ''' </summary>
    Dim ThisAngle As Decimal
    Dim ThisDisplacement As Decimal
    Dim ShingleDepth As Decimal
    Dim RoofAngle As Decimal = 30
    Dim RoofType As String = "Peaked"
    Dim ShingleGutter As Decimal
    Dim Boardwidth As Decimal
    Dim BattenPerCent As Decimal
    Dim BattenHeight As Decimal

    'Defined Constants
    Dim Pi As Decimal = 3.141592D
    ''' <summary>
    ''' Sine, cosine and tangent values at 15-degree steps, rounded to four places.
    ''' </summary>
    Dim sin00 As Decimal = 0.000D
    Dim sin15 As Decimal = 0.2588D
    Dim sin30 As Decimal = 0.5D
    Dim sin45 As Decimal = 0.7071D
    Dim sin60 As Decimal = 0.866D
    Dim sin75 As Decimal = 0.9659D
    Dim sin90 As Decimal = 1D
    '
    Dim cos00 As Decimal = 1D
    Dim cos15 As Decimal = 0.9659D
    Dim cos30 As Decimal = 0.8660D
    Dim cos45 As Decimal = 0.7071D
    Dim cos60 As Decimal = 0.5D
    Dim cos75 As Decimal = 0.2588D
    Dim cos90 As Decimal = 0.000D
    Dim tan00 As Decimal = 0.000D
    Dim tan15 As Decimal = 0.2679D
    Dim tan30 As Decimal = 0.5774D
    Dim tan45 As Decimal = 1D
    Dim tan60 As Decimal = 1.7321D
    Dim tan75 As Decimal = 3.7321D
    '
    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub Label3_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Runs once before any button can be pressed, so the culture set below governs every later
    ''' IsNumeric check, string-to-Decimal assignment and number joined into a file on this thread.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label12.Text = Version
        ' Fields, defaults and files use a period as the decimal point, whatever the user's culture.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
    End Sub
    Private Sub TextBox17_TextChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' End stops the program at once, so FormClosing and other closing events do not run.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub
    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub
    Private Sub Label20_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox3_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub
    Private Sub Label23_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs)
        MsgBox("This Feature Currently Not available.")
    End Sub
    Private Sub TextBox9_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox9.TextChanged

    End Sub
    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Generates the assembly fixture only after every field passed validation.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ValidateFormFields()
        If Not ErrorFlag Then DrawAssemblyFixture()
    End Sub
    ''' <summary>
    ''' Same pattern for the hole mask.
    ''' </summary>
    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        ValidateFormFields()
        If Not ErrorFlag Then DrawPoleMask()
    End Sub
    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
    End Sub
    ''' <summary>
    ''' Fills every input with a default set: TextBox1 and TextBox4 are the south and north pillar
    ''' heights, 2 the extra hole clearance, 3 the north-south distance, 5 and 6 the build plate
    ''' width and length, 7 the brace height, 8 the east-west length, 9 the brace offset, 10 the
    ''' fixture height, 11 the set count, 14 the brace angle and 15 the pillar size. It also selects
    ''' the circular pillar type.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        TextBox1.Text = "20.00"
        TextBox2.Text = "0.75"
        TextBox3.Text = "20.00"
        TextBox4.Text = "20.00"
        TextBox5.Text = "200.00"
        TextBox6.Text = "200.00"
        TextBox7.Text = "1.50"
        TextBox8.Text = "150.00"
        TextBox9.Text = "0.00"
        TextBox10.Text = "5.00"
        TextBox11.Text = "16"
        TextBox14.Text = "30.00"
        TextBox15.Text = "2.00"
        RadioButton1.Checked = True
        RadioButton2.Checked = False
    End Sub
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

    End Sub
    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged

    End Sub
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub
    Private Sub TextBox15_TextChanged(sender As Object, e As EventArgs) Handles TextBox15.TextChanged

    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub RadioButton4_CheckedChanged_1(sender As Object, e As EventArgs)

    End Sub
    Private Sub Label18_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Label3_Click_1(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox8_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox8.TextChanged

    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
    ''' <summary>
    ''' Writes one Name|Value line per text box, check box, radio button and combo box, the format
    ''' Button4_Click reads back. Me.Controls holds only controls placed directly on the form; any
    ''' inside a container such as GroupBox1 belong to that container and are not written.
    ''' OverwritePrompt is off and OpenMode.Output truncates, so an existing file of the same name
    ''' is replaced without asking.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'Save Configuration Data to File

        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.FileName = "*.CFG"
        SaveFileDialog1.DefaultExt = "CFG"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "CFG|*.CFG"
        Dim txt As String
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            OFID = SaveFileDialog1.FileName
            FileOpen(1, OFID, OpenMode.Output)
            ' Cleared here and skipped in the loop below, so the status box never goes into the
            ' file; it is set to the saved path once writing ends.
            Notes.Text = ""
            '
            ' Save all Text boxes
            '
            For Each tb As TextBox In Me.Controls.OfType(Of TextBox)
                If tb.Name = "Notes" Then
                Else
                    txt = tb.Text
                    ' An empty box is written as NULL so every line has text after the delimiter;
                    ' restore puts that text back into the box as it stands.
                    If Len(txt) = 0 Then txt = "NULL"
                    PrintLine(1, tb.Name & "|" & txt)
                End If
            Next
            '
            'Checkboxes
            For Each ch As CheckBox In Me.Controls.OfType(Of CheckBox)
                If ch.Checked Then
                    txt = "Checked"
                Else
                    txt = "Unchecked"
                End If
                PrintLine(1, ch.Name & "|" & txt)
            Next
            '
            ' Save Radio Buttons
            '
            For Each rb As RadioButton In Me.Controls.OfType(Of RadioButton)
                If rb.Checked Then
                    txt = "Checked"
                Else
                    txt = "Unchecked"
                End If
                ' Each radio button is written as Checked or Unchecked, and each line is also
                ' shown in a message box that must be dismissed before the next is written.
                PrintLine(1, rb.Name & "|" & txt)
                MsgBox(rb.Name & "|" & txt)
            Next
            '
            'Combo Boxes
            For Each cmb As ComboBox In Me.Controls.OfType(Of ComboBox)
                ' Combo boxes store their displayed text, which can be typed text rather than one
                ' of the list items.
                PrintLine(1, cmb.Name & "|" & cmb.Text)
            Next
            '
            Notes.Text = "Parameters Saved To " & OFID
            ' Releases file number 1 so the next save, restore or generate can open it again.
            FileClose(1)
        End If
    End Sub
    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Reads a file written by Button3_Click and applies each line to the control named before the
    ''' first delimiter. The dialog's result is not checked; reading happens only when FileName
    ''' names an existing file.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        'Restore Configuration from Data File

        Dim InputLine As String = ""
        Dim ObjectID As String = ""
        Dim Value As String = ""
        Dim ObjectType As String
        Dim DelimiterPosition As Integer
        Dim ThisObjectName As String = ""
        Dim Delimiter As String = "|"
        Dim TurnOff As Boolean = False
        OpenFileDialog1.FileName = "*.CFG"
        OpenFileDialog1.ShowDialog()
        OFID = OpenFileDialog1.FileName
        If My.Computer.FileSystem.FileExists(OFID) Then
            '
            FileOpen(1, OFID, OpenMode.Input)
            '
            Do While Not EOF(1)
                ' LineInput reads the whole line, so a value with a comma comes back whole.
                InputLine = LineInput(1)
                ' InStr is one-based and finds only the first delimiter: for "TextBox1|20.00" it
                ' returns 9, so ObjectID is the first 8 characters and Value starts at character
                ' 10; any later | stays inside Value, and Value is cut at 999 characters.
                DelimiterPosition = InStr(InputLine, Delimiter)
                If DelimiterPosition > 0 Then
                    ObjectID = Mid(InputLine, 1, DelimiterPosition - 1)
                    Value = Mid(InputLine, DelimiterPosition + 1, 999)
                Else
                    ' The line is not skipped after this message: ObjectID and Value still hold
                    ' the previous line's pair, so that control is set again; on the first line
                    ' ObjectID is empty and matches nothing.
                    MsgBox("Illegal Configuration Input Line" & InputLine)
                End If
                '
                'Process Textboxes
                If Mid(ObjectID, 1, 7) = "TextBox" Then
                    ObjectType = "TextBox"
                    ' The prefix test picks the control kind; the loop then needs an exact name
                    ' match, so TextBox1 does not set TextBox10, and a name with no matching
                    ' control is ignored.
                    For Each tb As TextBox In Me.Controls.OfType(Of TextBox)
                        ThisObjectName = tb.Name
                        If ThisObjectName = ObjectID Then tb.Text = Value
                    Next
                End If
                'Process Checkboxes
                If Mid(ObjectID, 1, 8) = "CheckBox" Then
                    ObjectType = "Checkbox"
                    For Each ch As CheckBox In Me.Controls.OfType(Of CheckBox)
                        ThisObjectName = ch.Name
                        If ThisObjectName = ObjectID Then
                            If Value = "Checked" Then ch.Checked = True
                            If Value = "Unchecked" Then ch.Checked = False
                        End If
                    Next
                End If
                'Process Radiobuttons
                If ObjectID = "RadioButton1" Then
                    ' Radio buttons are looked up by fixed name, and only the value TRUE turns one
                    ' on; any other value leaves it unchanged. Checking one clears any other radio
                    ' button in the same container.
                    If Value = "TRUE" Then
                        RadioButton1.Checked = True
                    End If
                End If
                If ObjectID = "RadioButton2" Then
                    If Value = "TRUE" Then
                        RadioButton2.Checked = True
                    End If
                End If
                'Process Comboboxes
                If Mid(ObjectID, 1, 8) = "ComboBox" Then
                    ObjectType = "ComboBox"
                    For Each cb As ComboBox In Me.Controls.OfType(Of ComboBox)
                        ThisObjectName = cb.Name
                        If ThisObjectName = ObjectID Then cb.Text = Value
                    Next
                End If
            Loop
            FileClose(1)
        End If
    End Sub
    ''' <summary>
    ''' Generates the pillar sets only after every field passed validation.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '
        '
        ValidateFormFields()
        If Not ErrorFlag Then DrawPillarSupports()
    End Sub
    ''' <summary>
    ''' Checks each input in turn; every non-numeric field shows its own message and takes focus,
    ''' and a failure does not stop the later checks, so with several bad fields the last one
    ''' checked keeps focus. Valid text is assigned to the Decimal fields by implicit conversion in
    ''' the culture set at load.
    ''' </summary>
    Sub ValidateFormFields()
        ErrorFlag = False
        'Pillar Height
        If IsNumeric(TextBox1.Text) Then
            SouthPillarHeight = TextBox1.Text
        Else
            MsgBox("South Pillar Height Not numeric")
            ErrorFlag = True
            TextBox1.Focus()
        End If

        '
        'Pillar Space
        If IsNumeric(TextBox2.Text) Then
            AdditionalPillarSpace = TextBox2.Text
        Else
            MsgBox("Additional Pillar Space Not numeric")
            ErrorFlag = True
            TextBox2.Focus()
        End If
        '
        'NorthSouthDistance
        '
        If IsNumeric(TextBox3.Text) Then
            NorthSouthDistance = TextBox3.Text
        Else
            MsgBox("North-South Distance Is Not numeric")
            ErrorFlag = True
            TextBox3.Focus()
        End If
        '
        '
        'North Pillar Height
        '
        If IsNumeric(TextBox4.Text) Then
            NorthPillarHeight = TextBox4.Text
        Else
            MsgBox("North Pillar Height Is Not numeric")
            ErrorFlag = True
            TextBox4.Focus()
        End If
        '
        'Assembly Fixture Width
        '
        If IsNumeric(TextBox5.Text) Then
            BuildPlateWidth = TextBox5.Text
        Else
            MsgBox("Build Plate Width (X) Is Not numeric")
            ErrorFlag = True
            TextBox5.Focus()
        End If
        '
        'Assembly Fixture Length
        '
        If IsNumeric(TextBox6.Text) Then
            BuildPlateLength = TextBox6.Text
        Else
            MsgBox("Build Plate Length (Y) Is Not numeric")
            ErrorFlag = True
            TextBox6.Focus()
        End If
        '
        'BraceHeight
        '
        If IsNumeric(TextBox7.Text) Then
            BraceHeight = TextBox7.Text
        Else
            MsgBox("Brace Height Is Not numeric")
            ErrorFlag = True
            TextBox7.Focus()
        End If
        '
        'EastWestLength
        '
        If IsNumeric(TextBox8.Text) Then
            EastWestLength = TextBox8.Text
        Else
            MsgBox("East-West Length Is Not numeric")
            ErrorFlag = True
            TextBox8.Focus()
        End If

        '
        'BraceVerticalOffset
        '
        If IsNumeric(TextBox9.Text) Then
            BraceVerticalOffset = TextBox9.Text
        Else
            MsgBox("BraceVerticalOffset Is Not numeric")
            ErrorFlag = True
            TextBox9.Focus()
        End If

        '
        'Assembly Fixture Height
        '
        If IsNumeric(TextBox10.Text) Then
            AssemblyFixtureHeight = TextBox10.Text
        Else
            MsgBox("AssemblyFixtureHeight Is Not numeric")
            ErrorFlag = True
            TextBox10.Focus()
        End If

        If IsNumeric(TextBox11.Text) Then
            ' CInt rounds to the nearest integer, with halves going to the even one, so 16.4 gives
            ' 16 and 2.5 gives 2; a value beyond Integer range raises an overflow exception.
            NumberOfPillarSets = CInt(TextBox11.Text)
        Else
            MsgBox("Number of Pillar Sets Is Not numeric")
            ErrorFlag = True
            TextBox11.Focus()
        End If

        If IsNumeric(TextBox14.Text) Then
            DiagonalBraceAngle = TextBox14.Text
        Else
            MsgBox("Diagonal Brace Angle Is Not numeric")
            ErrorFlag = True
            TextBox14.Focus()
        End If

        If IsNumeric(TextBox15.Text) Then
            PillarSize = TextBox15.Text
        Else
            MsgBox("Pillar Size Is Not numeric")
            ErrorFlag = True
            TextBox15.Focus()
        End If
        '
        '
        '
        PillarType = "Undefined"
        ' PillarType is reset to Undefined just above on every call, so a cleared selection does
        ' not keep an earlier type.
        If RadioButton1.Checked = True Then PillarType = "Circular"
        If RadioButton2.Checked = True Then PillarType = "Rectangular"
        '
        If Not ErrorFlag Then
        End If
    End Sub
    ''' <summary>
    ''' Writes an OpenSCAD script laying out NumberOfPillarSets sets side by side along X. Each set
    ''' is two cylinders turned by rotate([0,90,0]) to lie along X with their axes PillarSize/2
    ''' above the bed, the second NorthSouthDistance - PillarSize further along Y, joined by a
    ''' one-unit-thick flat brace and two extruded parallelogram braces slanting opposite ways. Sets
    ''' wrap into new rows along Y before passing the build plate width. A count of zero or less
    ''' writes only the header and variables.
    ''' </summary>
    Sub DrawPillarSupports()
        '
        'Generate Cut Data and Load Output File
        '
        Dim BraceAngle As Decimal
        Dim TallerPillarHeight As String
        Dim PillarShortening As Decimal
        Dim SouthShortening As Decimal
        Dim NorthShortening As Decimal
        Notes.Text = ""
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.FileName = "*.SCAD"
        SaveFileDialog1.DefaultExt = "SCAD"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "SCAD|*.SCAD"
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            '
            '
            OFID = SaveFileDialog1.FileName
            FileOpen(1, OFID, OpenMode.Output)
            '
            PrintLine(1, "//Processing Piers " & Today & " " & TimeOfDay)
            PrintLine(1, "//")
            ' The header comments echo every input so the script records what it was made from;
            ' the assignments that follow repeat them as OpenSCAD variables.
            PrintLine(1, "//Pillar Type = " & PillarType)
            PrintLine(1, "//Build Plate Width = " & BuildPlateWidth)
            PrintLine(1, "//Build PlateLength = " & BuildPlateLength)
            PrintLine(1, "//North Pillar Height = " & NorthPillarHeight)
            PrintLine(1, "//South Pillar Height = " & SouthPillarHeight)
            PrintLine(1, "//Pillar Size = " & PillarSize)
            PrintLine(1, "//Number of Pillar Sets = " & NumberOfPillarSets)
            PrintLine(1, "//North-South Distance = " & NorthSouthDistance)
            PrintLine(1, "//East-West Length= " & EastWestLength)
            PrintLine(1, "//Brace Height = " & BraceHeight)
            PrintLine(1, "//Diagonal Brace Angle = " & DiagonalBraceAngle)
            PrintLine(1, "//BraceVerticalOffset = " & BraceVerticalOffset)
            PrintLine(1, "")
            PrintLine(1, "//**************************************************************")
            PrintLine(1, "")
            PrintLine(1, "$fn=36;")
            PrintLine(1, "PillarType = " & Chr(34) & PillarType & Chr(34) & ";")
            ' Numbers are joined in the invariant culture set at load, as OpenSCAD accepts only a
            ' period as the decimal point.
            PrintLine(1, "BuildPlateWidth = " & BuildPlateWidth & ";")
            PrintLine(1, "BuildPlateLength = " & BuildPlateLength & ";")
            PrintLine(1, "NorthPillarHeight = " & NorthPillarHeight & ";")
            PrintLine(1, "SouthPillarHeight = " & SouthPillarHeight & ";")
            PrintLine(1, "PillarSize = " & PillarSize & ";")
            PrintLine(1, "NumberOfPillarSets = " & NumberOfPillarSets & ";")
            PrintLine(1, "NorthSouthDistance = " & NorthSouthDistance & ";")
            PrintLine(1, "EastWestLength = " & EastWestLength & ";")
            PrintLine(1, "BraceHeight = " & BraceHeight & ";")
            PrintLine(1, "DiagonalBraceAngle = " & DiagonalBraceAngle & ";")
            PrintLine(1, "BraceVerticalOffset =" & BraceVerticalOffset & ";")
            PrintLine(1, "")
            PrintLine(1, "//")
            PrintLine(1, "//Print Sets of Pillars")
            PrintLine(1, "")
            '
            '
            MaxPillarHeight = NorthPillarHeight
            TallerPillarHeight = ""
            ' The longer pillar is moved toward negative X by the height difference so both
            ' pillars of a set end at the same X: with south 25 and north 20, SouthShortening is
            ' 5, the south cylinder spans xoffset-5 to xoffset+20 and the north one xoffset to
            ' xoffset+20. Equal heights skip both branches and leave all shortenings at 0.
            If SouthPillarHeight > NorthPillarHeight Then
                MaxPillarHeight = SouthPillarHeight
                TallerPillarHeight = "South"
                PillarShortening = SouthPillarHeight - NorthPillarHeight
                SouthShortening = PillarShortening
                NorthShortening = 0
            End If
            If NorthPillarHeight > SouthPillarHeight Then
                MaxPillarHeight = NorthPillarHeight
                TallerPillarHeight = "North"
                PillarShortening = NorthPillarHeight - SouthPillarHeight
                NorthShortening = PillarShortening
                SouthShortening = 0
            End If
            ' Degrees to radians, then tangent: 30 / 360 * 2 * Pi is about 0.5236, whose tangent
            ' is about 0.5774, so with the defaults the displacement is (20 - 2) * 0.5774, about
            ' 10.39. Math.Tan works in Double, and the result is converted back to Decimal.
            ThisAngle = Math.Tan(DiagonalBraceAngle / 360.0 * 2 * Pi)
            ThisDisplacement = (NorthSouthDistance - PillarSize) * ThisAngle
            '
            xoffset = 0      'Initial Offset to leave room for bed puller
            ' Starting Y at half the pillar size keeps the south cylinder's side on Y = 0.
            yoffset = PillarSize / 2.0
            PrintLine(1, "xoffset = " & xoffset & ";")

            For I = 1 To NumberOfPillarSets
                PrintLine(1, "//Pillar Set" & I)
                PrintLine(1, "   translate([" & xoffset - SouthShortening & "," & yoffset & "," & (PillarSize / 2) & "])")
                PrintLine(1, "   rotate([0,90,0])")
                ' The comma makes PrintLine write two items with spacing between them, so
                ' whitespace falls between r= and the radius in the script.
                PrintLine(1, "   cylinder(h= " & SouthPillarHeight & ", r=", PillarSize / 2.0 & ");")
                PrintLine(1, "   color([0,1,1])")
                ' A Z of (PillarSize - 1) / 2 centres the one-unit-thick brace on the pillar axis
                ' height PillarSize/2, and its Y length NorthSouthDistance - PillarSize spans from
                ' one pillar axis to the other.
                PrintLine(1, "   translate([" & xoffset + BraceVerticalOffset & "," & yoffset & ", " & (PillarSize - 1) / 2.0 & "])")
                PrintLine(1, "   cube([" & BraceHeight & ", " & NorthSouthDistance - PillarSize & ",1]);")
                PrintLine(1, "   translate([" & xoffset - NorthShortening & "," & (yoffset + NorthSouthDistance) - PillarSize & "," & PillarSize / 2.0 & "])")
                PrintLine(1, "   rotate([0,90,0])")
                PrintLine(1, "   cylinder(h=" & NorthPillarHeight & ", r=", PillarSize / 2.0 & ");")
                '
                'Cut out Supports
                'Specify Coordinates
                XValuesBottom(1) = 0 + BraceVerticalOffset
                ' First diagonal brace, a parallelogram BraceHeight wide in X whose north edge is
                ' shifted by ThisDisplacement: with the defaults and xoffset 0 its corners are
                ' (0,1), (1.5,1), (11.89,19) and (10.39,19), the same Y range as the flat brace.
                XValuesBottom(2) = BraceHeight + BraceVerticalOffset
                XValuesBottom(3) = BraceHeight + BraceVerticalOffset + ThisDisplacement
                XValuesBottom(4) = ThisDisplacement + BraceVerticalOffset
                XValuesBottom(5) = 0 + BraceVerticalOffset
                '
                YValuesBottom(1) = PillarSize / 2.0
                YValuesBottom(2) = PillarSize / 2.0
                YValuesBottom(3) = NorthSouthDistance - PillarSize / 2.0
                YValuesBottom(4) = NorthSouthDistance - PillarSize / 2.0
                YValuesBottom(5) = PillarSize / 2.0
                '
                PrintLine(1, "   linear_extrude(" & BraceHeight & ")")
                PrintLine(1, "      polygon(points = [")
                PrintLine(1, "         [" & xoffset + XValuesBottom(1) & ", " & yoffset + YValuesBottom(1) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(2) & ", " & yoffset + YValuesBottom(2) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(3) & ", " & yoffset + YValuesBottom(3) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(4) & ", " & yoffset + YValuesBottom(4) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(5) & ", " & yoffset + YValuesBottom(5) - PillarSize / 2.0 & "] ]);")
                '
                'Copy Supports in other direction
                'Specify Coordinates
                XValuesBottom(1) = 0 + BraceVerticalOffset
                ' Second diagonal brace: the same X values with the Y values swapped, so the
                ' shifted edge lies at the south side and the two braces cross as an X.
                XValuesBottom(2) = BraceHeight + BraceVerticalOffset
                XValuesBottom(3) = BraceHeight + BraceVerticalOffset + ThisDisplacement
                XValuesBottom(4) = ThisDisplacement + BraceVerticalOffset
                XValuesBottom(5) = 0 + BraceVerticalOffset
                '
                YValuesBottom(1) = NorthSouthDistance - PillarSize / 2.0
                YValuesBottom(2) = NorthSouthDistance - PillarSize / 2.0
                YValuesBottom(3) = PillarSize / 2.0
                YValuesBottom(4) = PillarSize / 2.0
                YValuesBottom(5) = NorthSouthDistance - PillarSize / 2.0
                '
                PrintLine(1, "   linear_extrude(" & BraceHeight & ")")
                PrintLine(1, "      polygon(points = [")
                PrintLine(1, "         [" & xoffset + XValuesBottom(1) & ", " & yoffset + YValuesBottom(1) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(2) & ", " & yoffset + YValuesBottom(2) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(3) & ", " & yoffset + YValuesBottom(3) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(4) & ", " & yoffset + YValuesBottom(4) - PillarSize / 2.0 & "], ")
                PrintLine(1, "         [" & xoffset + XValuesBottom(5) & ", " & yoffset + YValuesBottom(5) - PillarSize / 2.0 & "] ]);")
                '
                '
                'Advance xoffset
                xoffset = xoffset + MaxPillarHeight + 5
                '
                If xoffset >= (BuildPlateWidth - PillarShortening - MaxPillarHeight) Then
                    xoffset = 0
                    yoffset = yoffset + NorthSouthDistance + 10
                End If
                PrintLine(1, "")
            Next I
            '
            FileClose(1)
            Notes.Text = "Pier Generation Process Complete"
        End If
    End Sub
    ''' <summary>
    ''' Writes an OpenSCAD block BuildPlateWidth - 10 by NorthSouthDistance + 10 by
    ''' AssemblyFixtureHeight and subtracts a pair of round holes for each set position, the pairs
    ''' spaced HorizontalOffset apart in X. The hole radius is (PillarSize + AdditionalPillarSpace)
    ''' / 2, 1.375 with the defaults, and the two holes of a pair sit NorthSouthDistance -
    ''' PillarSize apart, the axis spacing DrawPillarSupports uses for its pillars.
    ''' </summary>
    Sub DrawAssemblyFixture()
        '
        'Generate Cut Data and Load Output File
        '
        Dim BraceAngle As Decimal
        Dim HorizontalBraceSpace As Decimal
        Dim HorizontalPillarSpace As Decimal
        Dim K As Integer
        Dim J As Integer
        Dim PillarShortening As Decimal
        Notes.Text = ""
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Title = "Enter name for Pier Assembly Fixture file"
        SaveFileDialog1.FileName = "*.SCAD"
        SaveFileDialog1.DefaultExt = "SCAD"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "SCAD|*.SCAD"
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            '
            OFID = SaveFileDialog1.FileName
            FileOpen(1, OFID, OpenMode.Output)
            '
            PrintLine(1, "//Processing Pier Assembly Fixture " & Today & " " & TimeOfDay)
            PrintLine(1, "//")
            PrintLine(1, "//Pillar Type = " & PillarType)
            PrintLine(1, "//Build Plate Width = " & BuildPlateWidth)
            PrintLine(1, "//Build PlateLength = " & BuildPlateLength)
            PrintLine(1, "//North Pillar Height = " & NorthPillarHeight)
            PrintLine(1, "//South Pillar Height = " & SouthPillarHeight)
            PrintLine(1, "//Pillar Size = " & PillarSize)
            PrintLine(1, "//Number of Pillar Sets = " & NumberOfPillarSets)
            PrintLine(1, "//North-South Distance = " & NorthSouthDistance)
            PrintLine(1, "//East-West Length= " & EastWestLength)
            PrintLine(1, "//Brace Height = " & BraceHeight)
            PrintLine(1, "//Diagonal Brace Angle = " & DiagonalBraceAngle)
            PrintLine(1, "//AdditionalPillarSpace = " & AdditionalPillarSpace)
            PrintLine(1, "//Assembly Fixture Height = " & AssemblyFixtureHeight)
            PrintLine(1, "")
            PrintLine(1, "//**************************************************************")
            PrintLine(1, "")
            PrintLine(1, "$fn=36;")
            PrintLine(1, "PillarType = " & Chr(34) & PillarType & Chr(34) & ";")
            PrintLine(1, "BuildPlateWidth = " & BuildPlateWidth & ";")
            PrintLine(1, "BuildPlateLength = " & BuildPlateLength & ";")
            PrintLine(1, "NorthPillarHeight = " & NorthPillarHeight & ";")
            PrintLine(1, "SouthPillarHeight = " & SouthPillarHeight & ";")
            PrintLine(1, "PillarSize = " & PillarSize & ";")
            PrintLine(1, "NumberOfPillarSets = " & NumberOfPillarSets & ";")
            PrintLine(1, "NorthSouthDistance = " & NorthSouthDistance & ";")
            PrintLine(1, "EastWestLength = " & EastWestLength & ";")
            PrintLine(1, "BraceHeight = " & BraceHeight & ";")
            PrintLine(1, "DiagonalBraceAngle = " & DiagonalBraceAngle & ";")
            PrintLine(1, "AdditionalPillarSpace = " & AdditionalPillarSpace & ";")
            PrintLine(1, "AssemblyFixtureHeight = " & AssemblyFixtureHeight & ";")
            PrintLine(1, "")
            PrintLine(1, "//")
            PrintLine(1, "//Print Sets of Pillars")
            PrintLine(1, "")
            '
            '
            MaxPillarHeight = NorthPillarHeight
            If SouthPillarHeight > NorthPillarHeight Then
                MaxPillarHeight = SouthPillarHeight
            End If
            ThisAngle = Math.Tan(DiagonalBraceAngle / 360.0 * 2 * Pi)
            ThisDisplacement = (NorthSouthDistance - PillarSize) * ThisAngle
            ' This spacing puts the first and last sets EastWestLength apart: 150 / 15 = 10 mm
            ' with the defaults. One set takes EastWestLength as its spacing.
            HorizontalOffset = EastWestLength / Math.Max(NumberOfPillarSets - 1, 1)
            xoffset = 0      'Initial Offset to leave room for bed puller
            yoffset = PillarSize / 2.0
            '
            '
            PrintLine(1, "difference()")
            PrintLine(1, "{")
            PrintLine(1, "cube([" & BuildPlateWidth - 10 & ", " & NorthSouthDistance + 10 & ", " & AssemblyFixtureHeight & "]);")
            '
            PrintLine(1, "")
            PrintLine(1, "union()")
            PrintLine(1, "{")
            PrintLine(1, "xoffset = " & xoffset & ";")
            ' BuildPlateLength bounds the loop, but the Exit For below ends it first with the
            ' defaults: HorizontalOffset is 10 and the limit 190, so pairs are written at xoffset
            ' 0 to 180, 19 pairs, and the step to 190 exits. If HorizontalOffset is 0 the limit is
            ' never reached and all BuildPlateLength pairs land on the same spot.
            For I = 1 To BuildPlateLength
                '
                '
                PrintLine(1, "//Pillar Set" & I)
                ' The +5 in X and Y places each hole inside the block rather than on its edge; the
                ' second hole's Y adds the same 5 after the pillar spacing.
                PrintLine(1, "   translate([" & xoffset + 5 & "," & yoffset + 5 & ", 0])")
                ' Each hole is 0.1 taller than the block so it passes through the top face instead
                ' of leaving a coincident face.
                PrintLine(1, "   cylinder(h=" & AssemblyFixtureHeight + 0.1 & ", r=" & (PillarSize + AdditionalPillarSpace) / 2.0 & ");")
                PrintLine(1, "   translate([" & xoffset + 5 & "," & (yoffset + NorthSouthDistance) - (PillarSize) + 5 & "," & 0 & "])")
                PrintLine(1, "   cylinder(h= " & AssemblyFixtureHeight + 0.1 & ", r=" & (PillarSize + AdditionalPillarSpace) / 2.0 & ");")
                '
                'Advance xoffset
                xoffset = xoffset + HorizontalOffset
                ' Tested after the step and before the blank separator line, so the last pair
                ' written is the final one below the limit.
                If xoffset >= (BuildPlateWidth - 10) Then Exit For
                PrintLine(1, "")
                '
            Next I
            '
            '
            PrintLine(1, "}")
            PrintLine(1, "}")
            FileClose(1)
            Notes.Text = "Pier Assembly Fixture Generation Process Complete"
        End If
    End Sub
    ''' <summary>
    ''' Writes one 10-unit-tall cylinder per set position with the same hole radius,
    ''' HorizontalOffset stepping, 5-unit offsets and Exit For limit as DrawAssemblyFixture, so the
    ''' mask lines up with the fixture's south row of holes. It has no block, no difference() and no
    ''' north row.
    ''' </summary>
    Sub DrawPoleMask()
        'Generate Cut Data and Load Output File
        '
        Dim BraceAngle As Decimal
        Dim HorizontalBraceSpace As Decimal
        Dim HorizontalPillarSpace As Decimal
        Dim K As Integer
        Dim J As Integer
        Dim PillarShortening As Decimal
        Notes.Text = ""
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Title = "Enter name for Hole Mask file"
        SaveFileDialog1.FileName = "*.SCAD"
        SaveFileDialog1.DefaultExt = "SCAD"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "SCAD|*.SCAD"
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            '
            OFID = SaveFileDialog1.FileName
            FileOpen(1, OFID, OpenMode.Output)
            '
            PrintLine(1, "//Processing Hole mask " & Today & " " & TimeOfDay)
            PrintLine(1, "//")
            PrintLine(1, "//Pillar Type = " & PillarType)
            PrintLine(1, "//Build Plate Width = " & BuildPlateWidth)
            PrintLine(1, "//Build PlateLength = " & BuildPlateLength)
            PrintLine(1, "//North Pillar Height = " & NorthPillarHeight)
            PrintLine(1, "//South Pillar Height = " & SouthPillarHeight)
            PrintLine(1, "//Pillar Size = " & PillarSize)
            PrintLine(1, "//Number of Pillar Sets = " & NumberOfPillarSets)
            PrintLine(1, "//North-South Distance = " & NorthSouthDistance)
            PrintLine(1, "//East-West Length= " & EastWestLength)
            PrintLine(1, "//Brace Height = " & BraceHeight)
            PrintLine(1, "//Diagonal Brace Angle = " & DiagonalBraceAngle)
            PrintLine(1, "//AdditionalPillarSpace = " & AdditionalPillarSpace)
            PrintLine(1, "")
            PrintLine(1, "//**************************************************************")
            PrintLine(1, "")
            PrintLine(1, "$fn=36;")
            PrintLine(1, "PillarType = " & Chr(34) & PillarType & Chr(34) & ";")
            PrintLine(1, "BuildPlateWidth = " & BuildPlateWidth & ";")
            PrintLine(1, "BuildPlateLength = " & BuildPlateLength & ";")
            PrintLine(1, "NorthPillarHeight = " & NorthPillarHeight & ";")
            PrintLine(1, "SouthPillarHeight = " & SouthPillarHeight & ";")
            PrintLine(1, "PillarSize = " & PillarSize & ";")
            PrintLine(1, "NumberOfPillarSets = " & NumberOfPillarSets & ";")
            PrintLine(1, "NorthSouthDistance = " & NorthSouthDistance & ";")
            PrintLine(1, "EastWestLength = " & EastWestLength & ";")
            PrintLine(1, "BraceHeight = " & BraceHeight & ";")
            PrintLine(1, "DiagonalBraceAngle = " & DiagonalBraceAngle & ";")
            PrintLine(1, "AdditionalPillarSpace = " & AdditionalPillarSpace & ";")
            PrintLine(1, "")
            PrintLine(1, "//")
            PrintLine(1, "//Print Sets of Pillars")
            PrintLine(1, "")
            '
            '
            MaxPillarHeight = NorthPillarHeight
            If SouthPillarHeight > NorthPillarHeight Then
                MaxPillarHeight = SouthPillarHeight
            End If
            ThisAngle = Math.Tan(DiagonalBraceAngle / 360.0 * 2 * Pi)
            ThisDisplacement = (NorthSouthDistance - PillarSize) * ThisAngle
            ' Same spacing rule as the assembly fixture, including the spacing for one set.
            HorizontalOffset = EastWestLength / Math.Max(NumberOfPillarSets - 1, 1)
            xoffset = 0      'Initial Offset to leave room for bed puller
            yoffset = PillarSize / 2.0
            '
            '
            PrintLine(1, "")
            PrintLine(1, "xoffset = " & xoffset & ";")
            ' Same loop limits as the fixture: BuildPlateLength bounds the count, and with the
            ' defaults the Exit For at BuildPlateWidth - 10 ends the loop first.
            For I = 1 To BuildPlateLength
                '
                '
                PrintLine(1, "//Pillar Set" & I)
                PrintLine(1, "   translate([" & xoffset + 5 & "," & yoffset + 5 & ", 0])")
                PrintLine(1, "   cylinder(h= 10, r=" & (PillarSize + AdditionalPillarSpace) / 2.0 & ");")
                'Advance xoffset
                xoffset = xoffset + HorizontalOffset
                If xoffset >= (BuildPlateWidth - 10) Then Exit For
                PrintLine(1, "")
            Next I
            FileClose(1)
            Notes.Text = "Pier Hole Mask Generation Process Complete"
        End If
    End Sub

End Class
