''' <summary>
''' Windows form that converts line data in three flows: from a MIF/MID pair to a plain-text contour
''' dump (.asc), back from that dump to MIF/MID, and from a .fal fault file to MIF/MID. The radio
''' buttons pick the direction for the first two flows. mif2con reads each Pline or Region object
''' together with the .mid row at the same position and writes numbered contour records; con2mif
''' reads those records back into Pline objects and .mid rows. fal2mif reads projection values from
''' the fault file's header, then writes each fault as a Region or PLine with a name/type .mid row.
''' Every conversion takes its paths, attribute column, datum and central meridian from the form's
''' controls, so the browse, copy and load handlers must fill those before a start button runs.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Read only by the About message.
    ''' </summary>
    Dim client As String = "Default Company"

    ''' <summary>
    ''' Checks the inputs, then runs one conversion. If no output path was typed, the copy handler
    ''' derives one from the input path first; otherwise the typed path is used as is.
    ''' </summary>
    Private Sub bttnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnStart.Click
        Dim infile As String        'Input file
        Dim outfile As String       'Output file

        infile = txtInPath.Text
        outfile = txtOutPath.Text

        If infile.Equals("") Then
            MsgBox("No input File")
            Exit Sub
        End If

        If outfile.Equals("") Then
            ' The copy handler fills in the output path only when the input path is longer than 4
            ' characters; otherwise it just shows its own message.
            bttnCopy_Click()
        End If

        If radioMif.Checked Then
            mif2con()
        Else
            ' Val(...) Mod 1 is 0 only for whole numbers: "147" passes, but "2.5" gives 0.5 and is
            ' rejected. Text that is not numeric fails IsNumeric. And evaluates both sides.
            If IsNumeric(cmbDatum.Text) And Val(cmbDatum.Text) Mod 1 = 0 Then
                'Pass
            Else
                MsgBox("Datum Invalid")
                Exit Sub
            End If
            If IsNumeric(cmbCM.Text) And Val(cmbCM.Text) Mod 1 = 0 Then
                con2mif()
            Else
                MsgBox("Central Meridian Invalid")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the last 4 characters of the input path, taken as a dot and a 3-letter extension,
    ''' with the extension the current mode produces.
    ''' </summary>
    Private Sub bttnCopy_Click() Handles bttnCopy.Click
        If txtInPath.Text.Length > 4 Then
            If radioMif.Checked Then
                txtOutPath.Text = txtInPath.Text.Remove(txtInPath.Text.Length - 4, 4) & ".asc"
            Else
                txtOutPath.Text = txtInPath.Text.Remove(txtInPath.Text.Length - 4, 4) & ".mif"
            End If
            ' This can only match when the input already has the target extension. For example,
            ' "data.asc" in MIF mode becomes "data.asc"; the next line inserts "2" before the
            ' extension, giving "data2.asc".
            If txtOutPath.Text.Equals(txtInPath.Text) Then
                txtOutPath.Text = txtOutPath.Text.Insert(txtInPath.Text.Length - 4, "2")
            End If
        Else
            MsgBox("Please choose an Input file first")
        End If

    End Sub

    ''' <summary>
    ''' Streams the .mif, one attribute row per object from the .mid, into a temporary file. It then
    ''' rebuilds the real output so the header can hold the total record count, which is known only
    ''' after every object has been read.
    ''' </summary>
    Private Sub mif2con()
        Dim input_pline As String            'Input file
        Dim input_line As String             'Input file line
        Dim output_con As String             'Output conoth file
        Dim output_txt As String             'Value column text
        Dim match_file As String             'MID Matching file

        Dim val_column As Integer

        Dim min_x, max_x As Integer
        Dim min_y, max_y As Integer

        Dim i As Integer                'Counting variable
        Dim j As Integer
        Dim k As Integer
        Dim one_pnt_cont As Integer
        Dim multi As Integer            'Flag for multiple polylines, stores no of plines
        Dim end_file As Boolean         'Flag for end of input file

        Dim srin As System.IO.StreamReader
        Dim srin_txt As System.IO.StreamReader
        Dim sout As System.IO.StreamWriter
        Dim srtemp As System.IO.StreamReader

        'User parameters
        input_pline = txtInPath.Text
        output_con = txtOutPath.Text
        ' The .mid must sit beside the .mif with the same base name; the input extension is
        ' assumed to be 4 characters long.
        match_file = input_pline.Remove(input_pline.Length - 4, 4) + ".mid"

        ' This is a zero-based position in each comma-separated .mid row. It matches the order of
        ' the Columns definitions loaded into the combo by the file dialog handler.
        val_column = cmbColumns.SelectedIndex

        'Manual values
        min_x = 100000
        ' These bounds are written unchanged into every record and are not computed from the
        ' points.
        max_x = 3000000
        min_y = 900000
        max_y = 9000000

        srin = New System.IO.StreamReader(input_pline)
        srin_txt = New System.IO.StreamReader(match_file)
        ' Writes to a "temp" sibling first, because the record count that belongs in the header is
        ' still unknown.
        sout = New System.IO.StreamWriter(output_con + "temp")

        'Initalisation
        i = 0
        one_pnt_cont = 0
        multi = 0
        j = val_column
        end_file = False

        ' These are 5 header lines followed by 2 blank lines. The first blank line is a
        ' placeholder that the rebuild below replaces with the count.
        sout.WriteLine(" 9-APR-1995 08:47:11")
        sout.WriteLine(" 9-APR-1995 08:47:11")
        sout.WriteLine("Petrosys contour file")
        sout.WriteLine("%.2lf")
        sout.WriteLine("%.2lf")
        sout.WriteLine()
        sout.WriteLine()

        'Ignore sub-pline levels
        Do
            ' Skips everything up to the first object line.
            input_line = srin.ReadLine
        Loop Until input_line.StartsWith("Pline") Or input_line.StartsWith("Region")

        'Strip column data
        Do
            ' Exactly one .mid row is read for each Pline or Region line, so rows pair with
            ' objects by their order in the file.
            output_txt = srin_txt.ReadLine
            j = val_column
            Do While j > 0
                ' Each pass drops everything up to and including the first comma. With val_column
                ' = 2, "a,b,c,d" becomes "c,d".
                output_txt = output_txt.Remove(0, output_txt.IndexOf(",") + 1)
                j = j - 1
            Loop
            If output_txt.Contains(",") Then
                ' Cuts at the next comma, so "c,d" becomes "c". The last column has no trailing
                ' comma and is kept whole.
                output_txt = output_txt.Remove(output_txt.IndexOf(","))
            End If

            multi = 1       'Currently output one Pline at a time

            If input_line.StartsWith("Pline Multiple") Then    'Prepare for multiple commands
                ' Drops the 15-character "Pline Multiple " prefix; what remains is the section
                ' count. The next line holds the first section's point count.
                multi = Val(Trim(input_line.Remove(0, 15)))
                input_line = srin.ReadLine
            ElseIf input_line.StartsWith("Region") Then         'Presumably always single
                ' For a Region, the number after the 6-character keyword is the polygon count, and
                ' the next line holds the first polygon's point count.
                multi = Val(Trim(input_line.Remove(0, 6)))
                input_line = srin.ReadLine
            ElseIf input_line.StartsWith("Pline") Then
                ' A single Pline keeps its point count on the same line, and multi stays at 1.
                input_line = input_line.Remove(0, 5)
            End If

            ' Each section or polygon becomes its own contour record. All of them share the
            ' object's attribute text but get a new index.
            For j = 1 To multi
                'Begin writing to output
                one_pnt_cont = Val(Trim(input_line))
                sout.WriteLine(Trim(output_txt))
                sout.WriteLine(min_x)
                sout.WriteLine(max_x)
                sout.WriteLine(min_y)
                sout.WriteLine(max_y)
                ' i counts records across the whole file; its final value is the count written
                ' into the header.
                i = i + 1
                sout.WriteLine(i)
                sout.WriteLine(one_pnt_cont)
                For k = 1 To one_pnt_cont
                    ' The point lines are copied verbatim, so their coordinate text passes through
                    ' unchanged.
                    sout.WriteLine(srin.ReadLine)
                Next
                sout.WriteLine()        'New Line between plines
                ' The next point-count line is read only while sections remain. After the last
                ' section, the following line is left for the skip loop below.
                If multi - j > 0 Then   'Read next input command line
                    input_line = srin.ReadLine
                End If
            Next
            'Repeat until end of pline section or end of file
            Do
                ' Skips the object's trailing lines, such as style settings, up to the next object
                ' or the end of the stream.
                input_line = srin.ReadLine
            Loop Until srin.EndOfStream OrElse input_line.StartsWith("Pline") OrElse input_line.StartsWith("Region")

            If srin.EndOfStream Then    'Terminate Program
                end_file = True         'Only chance if end is on a pline
            End If
        Loop Until end_file

        sout.Close()
        srin.Close()
        srin_txt.Close()

        'Remake file (header not available until now)
        srtemp = New System.IO.StreamReader(output_con + "temp")
        sout = New System.IO.StreamWriter(output_con)

        ' The rebuild copies the 5 fixed header lines, writes the real count in place of the
        ' placeholder line, which is read and discarded, and then copies the rest.
        For j = 1 To 5
            sout.WriteLine(srtemp.ReadLine)
        Next
        sout.WriteLine(i)
        srtemp.ReadLine()
        Do
            ' Do...Loop Until runs its body once before testing, so at least one more line is
            ' always copied.
            sout.WriteLine(srtemp.ReadLine)
        Loop Until srtemp.EndOfStream

        sout.Close()
        srtemp.Close()

        ' The temporary file is removed only after both streams are closed.
        My.Computer.FileSystem.DeleteFile(output_con + "temp")

        MsgBox("Process Completed")
    End Sub

    ''' <summary>
    ''' Reverses mif2con: reads the dump's header count and then, for each record, the value,
    ''' bounds, index and points, writing Pline objects to the .mif and one row per record to the
    ''' .mid.
    ''' </summary>
    Private Sub con2mif()
        Dim input_con As String
        Dim input_line As String
        Dim output_pline As String
        Dim match_file As String

        Dim srin_con As System.IO.StreamReader
        Dim sout_pline As System.IO.StreamWriter
        Dim sout_txt As System.IO.StreamWriter

        Dim centMer As String       'Central meridian value
        Dim datum As String         'Datum value
        Dim cont_val As String
        Dim no_lines As Integer     'Number of contours, then points per contour
        Dim i As Integer            'Counting variables
        Dim j As Integer

        'User parameters
        input_con = txtInPath.Text
        output_pline = txtOutPath.Text
        ' The .mid path comes from the output path with its last 4 characters swapped for ".mid".
        match_file = output_pline.Remove(output_pline.Length - 4, 4) + ".mid"

        srin_con = New System.IO.StreamReader(input_con)
        sout_pline = New System.IO.StreamWriter(output_pline)
        sout_txt = New System.IO.StreamWriter(match_file)

        datum = cmbDatum.Text
        centMer = cmbCM.Text

        sout_pline.WriteLine(" Version 300 ")
        sout_pline.WriteLine("Charset ""WindowsLatin1""")
        sout_pline.WriteLine("Delimiter"",""")
        sout_pline.WriteLine("Index 1")
        ' The datum and central meridian come from the combos; the remaining figures match the
        ' defaults fal2mif uses when a fault file has no CRSWK line.
        sout_pline.WriteLine("CoordSys Earth Projection 8, " & datum & ", ""m"", " & centMer & ", 0, 0.9996, 500000, 10000000")
        sout_pline.WriteLine("Columns 3")
        sout_pline.WriteLine("  Contour Integer")
        sout_pline.WriteLine("  Index   Integer")
        sout_pline.WriteLine("  Hundred   CHAR (10)")
        sout_pline.WriteLine("Data")
        sout_pline.WriteLine()

        ' Skips the 5 header lines; the sixth line holds the number of records. This matches the
        ' layout mif2con writes.
        For i = 1 To 5
            input_line = srin_con.ReadLine
        Next
        no_lines = Val(Trim(srin_con.ReadLine))
        For i = 1 To no_lines
            ' Consumes the blank line that comes before each record: the header's trailing blank
            ' for the first record, and the record separator after that.
            input_line = srin_con.ReadLine
            cont_val = srin_con.ReadLine
            sout_txt.Write(cont_val.PadLeft(10) & ",")
            ' Skips the four bound lines (min x, max x, min y, max y).
            For j = 1 To 4
                input_line = srin_con.ReadLine
            Next
            ' The record's index line becomes the second .mid column.
            sout_txt.Write(srin_con.ReadLine & ",")
            ' The value text is converted to a number for Mod. "2500" gives 0, so it is also
            ' written as the third column; "2550" gives 50, so the third column is left empty.
            If (cont_val Mod 100) = 0 Then
                sout_txt.WriteLine(cont_val)
            Else
                sout_txt.WriteLine() 'No value
            End If

            ' no_lines is reused here for the record's point count. The outer For bound was
            ' evaluated once at loop entry, so this reassignment does not change the number of
            ' records read.
            no_lines = Val(Trim(srin_con.ReadLine))
            sout_pline.Write("Pline ")
            sout_pline.WriteLine(no_lines)
            For j = 1 To no_lines
                sout_pline.WriteLine(srin_con.ReadLine)
            Next
            ' Uses the same Mod 100 test as the .mid row, so a record's pen and its third column
            ' always agree.
            If (cont_val Mod 100) = 0 Then
                sout_pline.WriteLine("  Pen (2,2,0)")
            Else
                sout_pline.WriteLine("  Pen (1,2,8421504)")
            End If
        Next

        srin_con.Close()
        sout_pline.Close()
        sout_txt.Close()

        MsgBox("Process Completed")
    End Sub

    ''' <summary>
    ''' Switches the form to dump-to-MIF mode: shows the datum and central meridian inputs, hides
    ''' the column choice, and clears both paths so a file chosen for the other mode is not reused.
    ''' </summary>
    Private Sub radioCon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCon.CheckedChanged
        Label3.Visible = True                   'Datum Label
        Label4.Visible = True                   'Central Meridian Label
        cmbDatum.Visible = True                 'Datum Value
        cmbCM.Visible = True                    'Central Meridian Value
        Label6.Visible = False                  'Column choice Label
        cmbColumns.Visible = False              'Column choice value
        txtInPath.Text = ""
        txtOutPath.Text = ""
        OpenFileDialog1.Title = "Choose a .asc File"
        OpenFileDialog1.Filter = "Petrosys Contour Files (*.asc)|*.asc"
        ' The column list comes from a .mif header, so it is emptied here.
        cmbColumns.Items.Clear()
    End Sub

    ''' <summary>
    ''' Switches the form to MIF-to-dump mode; the column list is refilled once a .mif is picked.
    ''' </summary>
    Private Sub radioMif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioMif.CheckedChanged
        Label6.Visible = True                   'Column choice Label
        cmbColumns.Visible = True               'Column choice value
        Label3.Visible = False                  'Datum Label
        Label4.Visible = False                  'Central Meridian Label
        cmbDatum.Visible = False                'Datum Value
        cmbCM.Visible = False                   'Central Meridian Value
        txtInPath.Text = ""
        txtOutPath.Text = ""
        OpenFileDialog1.Title = "Choose a .mif File"
        OpenFileDialog1.Filter = "MapInfo Interchange Files (*.mif)|*.mif"

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assumes the datum combo was filled with at least one item at design time.
        cmbDatum.SelectedItem = cmbDatum.Items(0)
    End Sub

    Private Sub bttnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnBrowse.Click
        OpenFileDialog1.ShowDialog()
    End Sub


    ''' <summary>
    ''' Stores the chosen path. In MIF mode it also reads the header's Columns section so the user
    ''' can pick which .mid column supplies each contour's value.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim inline As String        'Individual line of MIF file
        Dim srin As System.IO.StreamReader
        Dim columns As Integer      'Number of items per row
        Dim j As Integer

        txtInPath.Text = OpenFileDialog1.FileName

        If radioMif.Checked Then
            srin = New System.IO.StreamReader(txtInPath.Text)
            Do
                inline = srin.ReadLine
            Loop Until inline.StartsWith("Columns")
            ' Drops the 7-character keyword, so "Columns 3" gives 3.
            columns = Val(Trim(inline.Remove(0, 7)))
            cmbColumns.Items.Clear()
            For j = 1 To columns
                ' Each whole definition line, such as "  Contour Integer", becomes an item. An
                ' item's index is its comma position in .mid rows.
                Me.cmbColumns.Items.Add(srin.ReadLine)
            Next
            cmbColumns.Enabled = True
            ' Selecting the first item means mif2con defaults to the first .mid column.
            cmbColumns.SelectedItem = cmbColumns.Items(0)
            srin.Close()
        End If
    End Sub

    Private Sub bttnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnAbout.Click
        MsgBox("Convert between Petrosys Ascii contour dump" & vbLf & _
            "file and MapInfo MIF/MID. Assume UTM Projection" & vbLf & _
            "Created by ElvoVio for use by " + client + vbLf & _
            "v1.0 2010/01", , "About MIF2CON")
    End Sub

    ''' <summary>
    ''' Reads header lines up to ELSTS to pick up the projection, writes the MIF header, then
    ''' converts each fault block until EOFFL. Each block gives one Region or PLine object plus one
    ''' .mid row holding the name and type.
    ''' </summary>
    Private Sub fal2mif()
        Dim inPath As String            'Fault File path (input)
        Dim outPath As String           'MIF File path (output)
        Dim faultNum As Integer         'Fault number

        Dim datumStr As String          'Datum value (text)
        Dim centMer As String           'Central meridian value
        Dim lineStr As String           'Line by line input string
        Dim faultType As String         'Fault type
        Dim srFault As System.IO.StreamReader   'Fault file reader
        Dim swOut As System.IO.StreamWriter     'MIF file writer
        Dim swMOut As System.IO.StreamWriter    'MID file writer
        Dim dataType As String          'Data type (DATYP)
        Dim pointNum As Integer         'Number of points on fault
        Dim scale_fac As String         'ElvoVio scale factor
        Dim false_x As String           'ElvoVio false easting
        Dim false_y As String           'ElvoVio false northing
        Dim coordType As Integer        'Coordinate type (CRDTP)
        Dim midPath As String           'MID path from MIF output file path
        Dim endOfFile As Boolean

        'User parameters
        inPath = txtFalFile.Text
        outPath = txtFalOut.Text
        ' The .mid path replaces everything from the last dot of the output path.
        midPath = txtFalOut.Text.Remove(txtFalOut.Text.LastIndexOf("."))
        midPath = midPath + ".mid"

        srFault = New System.IO.StreamReader(inPath)
        swOut = New System.IO.StreamWriter(outPath)
        swMOut = New System.IO.StreamWriter(midPath)

        'Preset Value
        dataType = ""
        coordType = 1
        endOfFile = False

        'Read values from file, strip into lines
        'Write out as MIF data to file as required
        'Strip necessary attribute information for MID

        datumStr = cmbFaultDatum.Text
        centMer = cmbFaultCM.Text
        ' These defaults stay in force unless the header has a CRSWK line.
        scale_fac = "0.9996"
        false_x = "500000"
        false_y = "10000000"

        ' Header scan: DATYP and CRDTP are read as the second field of their lines, and CRSWK
        ' supplies the projection. ELSTS ends the header.
        Do
            lineStr = srFault.ReadLine()
            If lineStr.StartsWith("DATYP") Then
                returnField(lineStr, 2, dataType)
            End If
            If lineStr.StartsWith("CRDTP") Then
                ' coordType is an Integer passed to a ByRef String parameter, so the returned
                ' field text is converted back to a number.
                returnField(lineStr, 2, coordType)
            End If
            If lineStr.StartsWith("CRSWK") Then 'Datum and projection info
                ' The datum is the text after the first double quote, up to the next space.
                datumStr = lineStr.Remove(0, lineStr.IndexOf(""""c) + 1)
                datumStr = datumStr.Remove(datumStr.IndexOf(" "c))
                ' The central meridian starts as the number after "one ", up to the next quote. It
                ' is then converted as n * 6 - 183: for 55 that gives 147, which Str renders as "
                ' 147" with a leading space.
                centMer = lineStr.Remove(0, lineStr.IndexOf("one "))
                centMer = centMer.Remove(centMer.IndexOf(""""c)).Remove(0, 4)
                ' Each value starts just past its key plus the two characters that follow it, and
                ' runs up to the next "]".
                scale_fac = lineStr.Remove(0, lineStr.IndexOf("scale_factor")).Remove(0, 14)
                scale_fac = scale_fac.Remove(scale_fac.IndexOf("]"))
                false_x = lineStr.Remove(0, lineStr.IndexOf("false_easting")).Remove(0, 15)
                false_x = false_x.Remove(false_x.IndexOf("]"))
                false_y = lineStr.Remove(0, lineStr.IndexOf("false_northing")).Remove(0, 16)
                false_y = false_y.Remove(false_y.IndexOf("]"))
                'Central Meridian calculation
                centMer = Str(Val(centMer) * 6 - 183)
            End If
            If lineStr.StartsWith("ELSTS") Then Exit Do
        Loop
        ' Known datum names are mapped to numeric codes; any other name is passed through
        ' unchanged.
        If datumStr.Equals("AGD66") Then
            datumStr = "12"
        ElseIf datumStr.Equals("AGD84") Then
            datumStr = "13"
        ElseIf datumStr.Equals("WGS84") Then
            datumStr = "104"
        ElseIf datumStr.Equals("GDA94") Then
            datumStr = "116"
        End If


        swOut.WriteLine(" Version 300 ")
        swOut.WriteLine("Charset ""WindowsLatin1""")
        swOut.WriteLine("Delimiter"",""")
        swOut.WriteLine("Index 1")
        swOut.WriteLine("CoordSys Earth Projection  8," & datumStr & ", ""m""," & centMer & ", 0, " & _
                        scale_fac & ", " & false_x & ", " & _
                        false_y)
        swOut.WriteLine("Columns 2")
        swOut.WriteLine("  Faultname   Char(20)")
        swOut.WriteLine("  Faultformat Char(5)")
        swOut.WriteLine("Data")

        ' The first line after ELSTS starts the first fault block.
        lineStr = srFault.ReadLine()

        Do
            ' Lines ending in DELETED are skipped until a live line is reached.
            If lineStr.EndsWith("DELETED") Then     'Repeat if DELETED encountered
                Do
                    lineStr = srFault.ReadLine()
                Loop While lineStr.EndsWith("DELETED")
            End If

            'FAULT NO.
            faultNum = 1
            ' The fault number is the fifth space-separated field and the fault type is the
            ' seventh.
            returnField(lineStr, 5, faultNum)

            'FAULT FORMAT
            faultType = ""
            returnField(lineStr, 7, faultType)
            Dim matchName As String = faultType

            ' Reads ahead to either an optional PNAME line or the line that begins with the type
            ' keyword and carries the point count.
            Do
                lineStr = srFault.ReadLine
            Loop Until lineStr.StartsWith("PNAME") Or lineStr.StartsWith(faultType)

            If lineStr.StartsWith("PNAME") Then
                ' PNAME's third field becomes the name. The scan then continues to the type line.
                returnField(lineStr, 3, matchName)
                Do
                    lineStr = srFault.ReadLine
                Loop Until lineStr.StartsWith(faultType)
            End If
            ' With no name, or an empty one, the type keyword doubles as the name in the .mid row.
            If matchName.Equals("") Then
                matchName = faultType
            End If

            If lineStr.EndsWith("DELETED") Then     'Repeat if DELETED encountered
                Do
                    lineStr = srFault.ReadLine()
                Loop While lineStr.EndsWith("DELETED")
            End If

            ' The point count is the third field of the type line.
            pointNum = 0

            'Number of points read
            returnField(lineStr, 3, pointNum)

            ' The line after the type line is skipped.
            srFault.ReadLine()     'Next line is points per something else

            ' POLYL becomes a one-polygon Region with its count on the next line; CLINE and FTRAC
            ' become a PLine with the count inline. Any other type gets no object line, though its
            ' points and .mid row are still written.
            If faultType.Equals("POLYL") Then
                swOut.WriteLine("Region 1")
                swOut.WriteLine(pointNum)
            ElseIf faultType.Equals("CLINE") Or faultType.Equals("FTRAC") Then
                swOut.WriteLine("PLine " & pointNum)
            End If

            lineStr = srFault.ReadLine

            Do
                Dim xVal As String = ""
                Dim yVal As String = ""

                ' Point lines begin with spaces, so each line is trimmed first; otherwise field 1
                ' would come out empty.
                returnField(Trim(lineStr), 1, xVal)
                returnField(Trim(lineStr), 2, yVal)
                swOut.WriteLine("    " + xVal + "    " + yVal)
                lineStr = srFault.ReadLine

            Loop Until Not lineStr.StartsWith(" ")

            ' One .mid row per fault, in the same order as the objects written to the .mif.
            swMOut.WriteLine(matchName + "," + faultType)

            swOut.WriteLine("Pen (1, 2, 0)")

            ' After the points comes EOFFL (end), the next FAULT, or other lines that are skipped
            ' up to the next FAULT or EOFFL.
            If lineStr.StartsWith("EOFFL") Then  'If end of file, end loop
                endOfFile = True
            ElseIf Not lineStr.StartsWith("FAULT") Then
                Do
                    lineStr = srFault.ReadLine
                Loop Until lineStr.StartsWith("FAULT") Or lineStr.StartsWith("EOFFL")
                ' After skipping, the loop stops if EOFFL was reached; otherwise the FAULT line
                ' already in lineStr starts the next pass.
                endOfFile = lineStr.StartsWith("EOFFL")
            End If

        Loop Until endOfFile

        srFault.Close()
        swOut.Close()
        swMOut.Close()

        txtFalStatus.Text = "Process Completed"

    End Sub

    ''' <summary>
    ''' Returns the 1-based field number column from line, where fields are split by delimiter. When
    ''' the delimiter is a space, Trim collapses runs of spaces. Example: "FAULT  12 ABC" with
    ''' column 2 becomes "12 ABC" after one pass and "12" after truncation. With too few fields it
    ''' returns "".
    ''' </summary>
    Private Sub returnField(ByVal line As String, ByVal column As Integer, ByRef val As String, Optional ByRef delimiter As String = " ")
        Dim j As Integer

        'Strip unwanted data from MIF line
        For j = column To 2 Step -1
            ' Each pass drops the current field; the trim then removes the delimiter before the
            ' next field.
            If line.Contains(delimiter) Then
                line = Trim(line.Remove(0, line.IndexOf(delimiter)))
            Else
                line = ""
            End If
        Next

        ' Whatever follows the wanted field is cut off; a last field with no delimiter after it is
        ' kept whole.
        If line.Contains(delimiter) Then
            line = Trim(line.Remove(line.IndexOf(delimiter)))
        End If

        val = line

    End Sub

    Private Sub bttnBrowseFal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnBrowseFal.Click
        OpenFileDialogFal.ShowDialog()
    End Sub

    ''' <summary>
    ''' Picking a .fal file fills the output path and immediately tries to load its projection into
    ''' the combos.
    ''' </summary>
    Private Sub OpenFileDialogFal_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogFal.FileOk
        txtFalFile.Text = OpenFileDialogFal.FileName
        bttnFalCopy_Click()
        bttnFalLoad_Click()
    End Sub

    Private Sub bttnFalCopy_Click() Handles bttnFalCopy.Click
        If txtFalFile.Text.Contains(".") Then
            ' Replaces everything from the last dot, so "faults.fal" becomes "faults.mif". Paths
            ' with no dot have their last 4 characters replaced instead.
            txtFalOut.Text = txtFalFile.Text.Remove(txtFalFile.Text.LastIndexOf(".")) + ".mif"
        ElseIf txtFalFile.Text.Length > 4 Then
            txtFalOut.Text = txtFalFile.Text.Remove(txtFalFile.Text.Length - 4, 4) & ".mif"
        End If
    End Sub

    ''' <summary>
    ''' Only the first failing check is reported, and fal2mif runs only when every check passes. The
    ''' datum must be a whole number because it is written into the header as a numeric code.
    ''' </summary>
    Private Sub bttnFaultStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnFaultStart.Click
        If txtFalFile.Text.Equals("") Then
            txtFalStatus.Text = "Input file invalid"
        ElseIf Not txtFalFile.Text.EndsWith(".fal") Then
            txtFalStatus.Text = "Input file invalid"
        ElseIf txtFalOut.Text.Equals("") Then
            txtFalStatus.Text = "Output file invalid"
        ElseIf Not txtFalOut.Text.Contains(".") Then
            txtFalStatus.Text = "Output file invalid"
        ElseIf cmbFaultDatum.Text.Equals("") Then
            txtFalStatus.Text = "Datum invalid"
        ElseIf Not (IsNumeric(cmbFaultDatum.Text) And Val(cmbFaultDatum.Text) Mod 1 = 0) Then
            txtFalStatus.Text = "Datum invalid"
        ElseIf cmbFaultCM.Text.Equals("") Then
            txtFalStatus.Text = "Central Meridian invalid"
        ElseIf Not (IsNumeric(cmbFaultCM.Text) And Val(cmbFaultCM.Text) Mod 1 = 0) Then
            txtFalStatus.Text = "Central Meridian invalid"
        Else
            txtFalStatus.Text = "All parameters valid"
            fal2mif()
        End If
    End Sub

    ''' <summary>
    ''' Fills the fault datum and central meridian combos from the file's CRSWK line, using the same
    ''' parsing and datum mapping as fal2mif. If none is found, both combos are cleared so the user
    ''' enters them.
    ''' </summary>
    Private Sub bttnFalLoad_Click() Handles bttnFalLoad.Click
        Dim srFault As System.IO.StreamReader
        Dim lineStr As String
        Dim centMer As String
        Dim datumStr As String

        If txtFalFile.Text.Equals("") Or Not txtFalFile.Text.Contains(".") Or Not txtFalFile.Text.EndsWith(".fal") Then
            txtFalStatus.Text = "Input file invalid"
        Else

            srFault = New System.IO.StreamReader(txtFalFile.Text)

            ' The first line is read and discarded before the scan begins.
            lineStr = srFault.ReadLine
            Do
                lineStr = srFault.ReadLine
            Loop Until lineStr.StartsWith("CRSWK") Or srFault.EndOfStream

            If Not srFault.EndOfStream Then

                datumStr = lineStr.Remove(0, lineStr.IndexOf(""""c) + 1)
                datumStr = datumStr.Remove(datumStr.IndexOf(" "c))
                centMer = lineStr.Remove(0, lineStr.IndexOf("one "))
                centMer = centMer.Remove(centMer.IndexOf(""""c)).Remove(0, 4)
                'Central Meridian calculation
                centMer = Str(Val(centMer) * 6 - 183)

                If datumStr.Equals("AGD66") Then
                    datumStr = "12"
                ElseIf datumStr.Equals("AGD84") Then
                    datumStr = "13"
                ElseIf datumStr.Equals("WGS84") Then
                    datumStr = "104"
                ElseIf datumStr.Equals("GDA94") Then
                    datumStr = "116"
                End If

                cmbFaultCM.Text = centMer
                cmbFaultDatum.Text = datumStr
                ' The status shows only the file name after the last backslash.
                txtFalStatus.Text = txtFalFile.Text.Remove(0, txtFalFile.Text.LastIndexOf("\") + 1) & " projection information loaded"

            Else
                txtFalStatus.Text = txtFalFile.Text.Remove(0, txtFalFile.Text.LastIndexOf("\") + 1) & " projection information not found, please enter manually"
                cmbFaultCM.Text = ""
                cmbFaultDatum.Text = ""

            End If
            srFault.Close()

        End If

    End Sub
End Class
