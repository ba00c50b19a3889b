''' <summary>
''' Tests the Contour Conversion tab by driving the real form through the Driver helpers: message
''' boxes are closed and their texts returned, file dialogs are answered by raising FileOk directly,
''' and each test writes its files into a fresh temp folder. The tests cover how the direction
''' buttons reshape the tab, how choosing a .mif fills the column picker, how the output name is
''' derived from the input, and a full run each way. Record and WriteMif build the fixture files.
''' Files are compared by joining their lines with "|", so every "|" in an expected string marks a
''' line break.
''' </summary>
Public Class ContourTests
    ''' <summary>
    ''' The dump's opening lines, joined with "|" like the files they are compared against; each
    ''' conversion must reproduce them exactly.
    ''' </summary>
    Private Const Header As String = " 9-APR-1995 08:47:11| 9-APR-1995 08:47:11|Petrosys contour file|%.2lf|%.2lf"

    <Fact>
    Public Sub Start_OpensBothTabsWithDatum12()
        Using form = OpenForm()
            ' The two tabs must appear in this order.
            Assert.Equal({"Contour Conversion", "Fault Conversion"}, form.tabControl.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
            Assert.Equal("12", form.cmbDatum.Text)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsItsMessage()
        Using form = OpenForm()
            ' Messages closes each modal box as it appears so PerformClick can return; Single then
            ' proves exactly one box was shown.
            Dim shown = Messages(Sub() form.bttnAbout.PerformClick())
            Assert.Single(shown)
            Assert.StartsWith("Convert between Petrosys Ascii contour dump", shown(0))
            Assert.Contains("for use by Default Company", shown(0))
        End Using
    End Sub

    <Fact>
    Public Sub Direction_SwitchesFieldsClearsPathsAndSetsDialog()
        Using form = OpenForm()
            form.txtInPath.Text = "top.mif"
            form.txtOutPath.Text = "top.asc"
            ' Switching to the contour-to-.mif direction shows the datum and meridian fields,
            ' hides the column picker, empties both paths and points the open dialog at .asc
            ' files.
            form.radioCon.PerformClick()
            Assert.True(form.cmbDatum.Visible And form.cmbCM.Visible And form.Label3.Visible And form.Label4.Visible)
            Assert.False(form.cmbColumns.Visible Or form.Label6.Visible)
            Assert.Equal("", form.txtInPath.Text & form.txtOutPath.Text)
            Assert.Equal("Choose a .asc File", form.OpenFileDialog1.Title)
            Assert.Equal("Petrosys Contour Files (*.asc)|*.asc", form.OpenFileDialog1.Filter)

            form.txtInPath.Text = "top.asc"
            ' Only the input path is checked after switching back because the output path was
            ' already emptied by the previous switch.
            form.radioMif.PerformClick()
            Assert.True(form.cmbColumns.Visible And form.Label6.Visible)
            Assert.False(form.cmbDatum.Visible Or form.cmbCM.Visible Or form.Label3.Visible Or form.Label4.Visible)
            Assert.Equal("", form.txtInPath.Text)
            Assert.Equal("Choose a .mif File", form.OpenFileDialog1.Title)
            Assert.Equal("MapInfo Interchange Files (*.mif)|*.mif", form.OpenFileDialog1.Filter)
        End Using
    End Sub

    <Fact>
    Public Sub Browse_FillsValueColumnsFromMif()
        Using form = OpenForm()
            ' Choose sets FileName and invokes the dialog's OnFileOk, so the form's FileOk handler
            ' runs as if a user picked the file; the picker lists the Columns lines verbatim,
            ' including their leading spaces.
            Choose(form.OpenFileDialog1, WriteMif(NewFolder()))
            Assert.Equal({"  Id Integer", "  Contour Integer", "  Label Char(10)"}, form.cmbColumns.Items.Cast(Of String))
            Assert.Equal(0, form.cmbColumns.SelectedIndex)
            Assert.True(form.cmbColumns.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Copy_NamesOutputFromInput()
        Using form = OpenForm()
            form.txtInPath.Text = "top.mif"
            ' In the .mif direction, "top.mif" becomes "top.asc"; an input already ending in .asc
            ' gets "2" before the extension, so the output never names the input.
            form.bttnCopy.PerformClick()
            Assert.Equal("top.asc", form.txtOutPath.Text)
            form.txtInPath.Text = "top.asc"
            form.bttnCopy.PerformClick()
            Assert.Equal("top2.asc", form.txtOutPath.Text)

            form.radioCon.Checked = True
            form.txtInPath.Text = "top.asc"
            form.bttnCopy.PerformClick()
            Assert.Equal("top.mif", form.txtOutPath.Text)

            ' In the .asc direction, an input not ending in .asc is refused with a message instead
            ' of a name.
            form.txtInPath.Text = "a.as"
            Assert.Equal({"Please choose an Input file first"}, Messages(Sub() form.bttnCopy.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub StartMif2Con_WritesOneRecordPerSection()
        Using form = OpenForm()
            ' Start with an empty input path stops with a message before any file is touched.
            Assert.Equal({"No input File"}, Messages(Sub() form.bttnStart.PerformClick()))

            Dim mif = WriteMif(NewFolder())
            Choose(form.OpenFileDialog1, mif)
            ' Index 1 is the Contour column, so each object takes its value from the second field
            ' of its .mid row: 1200, 1250, 1300.
            form.cmbColumns.SelectedIndex = 1
            Assert.Equal({"Process Completed"}, Messages(Sub() form.bttnStart.PerformClick()))

            Dim asc = mif.Replace(".mif", ".asc")
            Assert.Equal(asc, form.txtOutPath.Text)
            ' Three objects yield four records: the Pline gives one, the two sections of the Pline
            ' Multiple give one each, both carrying 1250, and the Region gives one with its
            ' repeated closing point kept; the indexes run 1 to 4.
            Dim expected = Header & "|4|" &
                Record("1200", 1, "500000 7000000", "500100 7000100") &
                Record("1250", 2, "500200 7000200", "500300 7000300") &
                Record("1250", 3, "500400 7000400", "500500 7000500", "500600 7000600") &
                Record("1300", 4, "500700 7000700", "500800 7000800", "500700 7000700")
            Assert.Equal(expected, String.Join("|", File.ReadAllLines(asc)))
            ' The intermediate file named after the output plus "temp" must be gone once the run
            ' completes.
            Assert.False(File.Exists(asc & "temp"))
        End Using
    End Sub

    <Fact>
    Public Sub StartCon2Mif_WritesPlinesAndRows()
        Using form = OpenForm()
            Dim asc = Path.Combine(NewFolder(), "top.asc")
            ' Splitting on "|" writes the header, the record count and two records as separate
            ' lines, ending with an empty line.
            File.WriteAllLines(asc, (Header & "|2|" &
                Record("1200", 1, "500000 7000000", "500100 7000100") &
                Record("1250", 2, "500200 7000200")).Split("|"c))
            form.radioCon.Checked = True
            form.txtInPath.Text = asc
            ' The datum is checked before the meridian: "x" is rejected, and so is the fractional
            ' meridian 141.5, while the integer 141 passes.
            form.cmbDatum.Text = "x"
            Assert.Equal({"Datum Invalid"}, Messages(Sub() form.bttnStart.PerformClick()))
            form.cmbDatum.Text = "116"
            form.cmbCM.Text = "141.5"
            Assert.Equal({"Central Meridian Invalid"}, Messages(Sub() form.bttnStart.PerformClick()))
            form.cmbCM.Text = "141"
            Assert.Equal({"Process Completed"}, Messages(Sub() form.bttnStart.PerformClick()))

            Dim mif = File.ReadAllLines(asc.Replace(".asc", ".mif"))
            ' The typed datum 116 and meridian 141 fill the fifth line's projection; the remaining
            ' parameters are the fixed ones shown.
            Assert.Equal("CoordSys Earth Projection 8, 116, ""m"", 141, 0, 0.9996, 500000, 10000000", mif(4))
            ' After the nine header lines, each record becomes a Pline of its point count followed
            ' by a Pen clause; the two records get the different Pen clauses spelled out here.
            Assert.Equal("Data||Pline 2|500000 7000000|500100 7000100|  Pen (2,2,0)|Pline 1|500200 7000200|  Pen (1,2,8421504)",
                         String.Join("|", mif.Skip(9)))
            ' Each .mid row holds the value right-aligned in ten characters, then the record
            ' index; the third field is 1200 for the first record and empty for the second.
            Assert.Equal({"      1200,1,1200", "      1250,2,"}, File.ReadAllLines(asc.Replace(".asc", ".mid")))
        End Using
    End Sub

    ''' <summary>One contour record as the dump lays it out, behind its blank separator.</summary>
    Private Shared Function Record(ByVal value As String, ByVal index As Integer, ByVal ParamArray points As String()) As String
        ' Builds the record's lines joined by "|": a leading empty string for the blank separator
        ' line, the value, four fixed numbers, the index, the point count and the points. The
        ' trailing "|" joins onto the next record, so Record("1250", 2, "500200 7000200") gives
        ' "|1250|100000|3000000|900000|9000000|2|1|500200 7000200|".
        Return String.Join("|", {"", value, "100000", "3000000", "900000", "9000000", index.ToString(), points.Length.ToString()}.Concat(points)) & "|"
    End Function

    ''' <summary>Writes top.mif (a Pline, a Pline Multiple and a Region that ends the file) and its top.mid.</summary>
    Private Shared Function WriteMif(ByVal folder As String) As String
        ' The Region comes last with no trailing line, so the reader must emit the final object at
        ' end of file.
        Dim mif = Path.Combine(folder, "top.mif")
        File.WriteAllLines(mif, {"Version 300", "Charset ""WindowsLatin1""", "Delimiter "",""",
            "CoordSys Earth Projection 8, 12, ""m"", 147, 0, 0.9996, 500000, 10000000",
            "Columns 3", "  Id Integer", "  Contour Integer", "  Label Char(10)", "Data", "",
            "Pline 2", "500000 7000000", "500100 7000100", "    Pen (1,2,0)",
            "Pline Multiple 2", "  2", "500200 7000200", "500300 7000300",
            "  3", "500400 7000400", "500500 7000500", "500600 7000600", "    Pen (1,2,0)",
            "Region 1", "  3", "500700 7000700", "500800 7000800", "500700 7000700"})
        ' The .mid has one row per object, not per section, so both sections of the Pline Multiple
        ' share row 2.
        File.WriteAllLines(Path.Combine(folder, "top.mid"), {"1,1200,A", "2,1250,B", "3,1300,C"})
        Return mif
    End Function
End Class
