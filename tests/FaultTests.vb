''' <summary>
''' Tests the Fault Conversion tab, which reports results in txtFalStatus rather than in message
''' boxes. Tests open the form on that tab, set paths and projection fields, and press its buttons;
''' WriteFal builds a fault file with or without a CRSWK line. Loading reads the datum and meridian
''' from the CRSWK line when present and otherwise asks for them, and Start validates the fields
''' before writing a .mif and .mid pair beside the output path. The expected text pins the exact
''' spacing of the CoordSys line, the coordinates and the .mid rows.
''' </summary>
Public Class FaultTests
    ''' <summary>
    ''' Loading this line yields datum 12 and meridian 147; its scale factor, false easting and
    ''' false northing reappear in the CoordSys line checked by the conversion test.
    ''' </summary>
    Private Const Crswk As String = "CRSWK PROJCS[""AGD66 / AMG zone 55"",GEOGCS[""AGD66""],PARAMETER[""scale_factor"",0.9999],PARAMETER[""false_easting"",400000],PARAMETER[""false_northing"",9000000]]"

    <Fact>
    Public Sub Browse_FillsOutputAndLoadsProjection()
        Using form = OpenFaultTab()
            Dim fal = WriteFal(NewFolder(), True)
            ' Picking a file through FileOk both names the .mif output beside it and loads the
            ' projection at once; the loaded meridian keeps a leading space.
            Choose(form.OpenFileDialogFal, fal)
            Assert.Equal(fal, form.txtFalFile.Text)
            Assert.Equal(fal.Replace(".fal", ".mif"), form.txtFalOut.Text)
            Assert.Equal(" 147", form.cmbFaultCM.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Copy_NamesOutputFromInput()
        Using form = OpenFaultTab()
            ' Only the extension changes; the folder part of the path is kept.
            form.txtFalFile.Text = "/data/faults.fal"
            form.bttnFalCopy.PerformClick()
            Assert.Equal("/data/faults.mif", form.txtFalOut.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadInfo_ReadsDatumAndMeridianFromCrswk()
        Using form = OpenFaultTab()
            ' A name not ending in .fal is refused in the status box, and nothing is loaded.
            form.txtFalFile.Text = "faults.txt"
            form.bttnFalLoad.PerformClick()
            Assert.Equal("Input file invalid", form.txtFalStatus.Text)

            form.txtFalFile.Text = WriteFal(NewFolder(), True)
            form.bttnFalLoad.PerformClick()
            Assert.Equal("12", form.cmbFaultDatum.Text)
            Assert.Equal(" 147", form.cmbFaultCM.Text)
            Assert.EndsWith("faults.fal projection information loaded", form.txtFalStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Start_ChecksItsFieldsInOrder()
        Using form = OpenFaultTab()
            ' Each row gives input, output, datum and meridian followed by the expected status.
            ' The first failing field wins, in that order: an output without .mif, a fractional
            ' datum such as 12.5, and an empty or non-numeric meridian are each rejected. Every
            ' row sets all four fields, so no value carries over between rows.
            For Each check In {({"", "", "", "", "Input file invalid"}), ({"a.txt", "", "", "", "Input file invalid"}),
                               ({"a.fal", "", "", "", "Output file invalid"}), ({"a.fal", "a", "", "", "Output file invalid"}),
                               ({"a.fal", "a.mif", "", "", "Datum invalid"}), ({"a.fal", "a.mif", "12.5", "", "Datum invalid"}),
                               ({"a.fal", "a.mif", "12", "", "Central Meridian invalid"}), ({"a.fal", "a.mif", "12", "x", "Central Meridian invalid"})}
                form.txtFalFile.Text = check(0)
                form.txtFalOut.Text = check(1)
                form.cmbFaultDatum.Text = check(2)
                form.cmbFaultCM.Text = check(3)
                form.bttnFaultStart.PerformClick()
                Assert.Equal(check(4), form.txtFalStatus.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Start_WritesOneObjectAndRowPerFault()
        Using form = OpenFaultTab()
            ' The dot in the "v1.2" folder checks that naming the output changes only the file's
            ' extension.
            form.txtFalFile.Text = WriteFal(Directory.CreateDirectory(Path.Combine(NewFolder(), "v1.2")).FullName, True)
            form.bttnFalCopy.PerformClick()
            ' Loading before Start makes the run use the datum and meridian taken from the CRSWK
            ' line.
            form.bttnFalLoad.PerformClick()
            form.bttnFaultStart.PerformClick()
            Assert.Equal("Process Completed", form.txtFalStatus.Text)

            Dim mif = File.ReadAllLines(form.txtFalOut.Text)
            Assert.Equal("CoordSys Earth Projection  8,12, ""m"", 147, 0, 0.9999, 400000, 9000000", mif(4))
            ' After eight header lines, the POLYL fault becomes a one-ring Region of four points,
            ' the DELETED fault is dropped, and the CLINE and FTRAC faults each become a two-point
            ' PLine. Each coordinate is right-aligned in ten characters with its third value
            ' dropped, and each object ends with the same Pen clause.
            Assert.Equal("Data|Region 1|4|    500000    7000000|    500100    7000000|    500100    7000100|    500000    7000000|Pen (1, 2, 0)|" &
                         "PLine 2|    500200    7000200|    500300    7000300|Pen (1, 2, 0)|PLine 2|    500400    7000400|    500500    7000500|Pen (1, 2, 0)",
                         String.Join("|", mif.Skip(8)))
            ' One row per written fault: the PNAME text and the fault type, with the type also
            ' filling the name when PNAME is missing or empty.
            Assert.Equal({"Alpha,POLYL", "CLINE,CLINE", "FTRAC,FTRAC"}, File.ReadAllLines(form.txtFalFile.Text.Replace(".fal", ".mid")))
        End Using
    End Sub

    <Fact>
    Public Sub Start_UsesTypedDatumAndMeridianWithoutCrswk()
        Using form = OpenFaultTab()
            form.txtFalFile.Text = WriteFal(NewFolder(), False)
            form.bttnFalCopy.PerformClick()
            form.bttnFalLoad.PerformClick()
            Assert.EndsWith("faults.fal projection information not found, please enter manually", form.txtFalStatus.Text)
            ' Without a CRSWK line, loading empties both fields rather than keeping earlier
            ' values.
            Assert.Equal("", form.cmbFaultDatum.Text & form.cmbFaultCM.Text)

            form.cmbFaultDatum.Text = "33"
            form.cmbFaultCM.Text = "150"
            form.bttnFaultStart.PerformClick()
            Assert.Equal("Process Completed", form.txtFalStatus.Text)
            ' Typed values fill the projection with fixed defaults for the other parameters; since
            ' "150" has no leading space, it follows the comma directly, unlike the loaded " 147".
            Assert.Equal("CoordSys Earth Projection  8,33, ""m"",150, 0, 0.9996, 500000, 10000000", File.ReadAllLines(form.txtFalOut.Text)(4))
        End Using
    End Sub

    ''' <summary>Opens Form1 on its Fault Conversion tab, as a user does before its buttons.</summary>
    Private Shared Function OpenFaultTab() As MIF_CON.Form1
        Dim form = OpenForm()
        ' Selecting the tab and pumping pending events mirrors a user switching tabs before using
        ' its buttons.
        form.tabControl.SelectedTab = form.tabfaultPage
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Writes faults.fal: a POLYL fault with a PNAME, a DELETED fault, a CLINE fault followed by a
    ''' line that is skipped, and an FTRAC fault whose PNAME is empty,
    ''' followed by a line that is skipped before EOFFL.
    ''' </summary>
    Private Shared Function WriteFal(ByVal folder As String, ByVal withCrswk As Boolean) As String
        ' The optional CRSWK line goes after CRDTP; the DELETED fault's lines and the lines after
        ' each ENDFT exercise the skipping rules described above.
        Dim fal = Path.Combine(folder, "faults.fal")
        File.WriteAllLines(fal, {"FILE faults", "DATYP 1", "CRDTP 2"}.Concat(If(withCrswk, {Crswk}, {})).Concat({"ELSTS",
            "FAULT 1 0 0 1 0 POLYL", "PNAME 1 Alpha", "POLYL 1 4", " 0",
            " 500000 7000000 0", " 500100 7000000 0", " 500100 7000100 0", " 500000 7000000 0",
            "FAULT 1 0 0 2 0 CLINE DELETED", "CLINE 1 2 DELETED", " 0 DELETED", " 1 2 DELETED", " 3 4 DELETED",
            "FAULT 1 0 0 3 0 CLINE", "CLINE 1 2", " 0", " 500200 7000200 0", " 500300 7000300 0", "ENDFT",
            "FAULT 1 0 0 4 0 FTRAC", "PNAME 4", "FTRAC 1 2", " 0", " 500400 7000400", " 500500 7000500", "ENDFT", "EOFFL"}))
        Return fal
    End Function
End Class
