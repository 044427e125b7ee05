''' <summary>
''' The rules under the colour jobs: the colour file, the rotation of colours, copies; and the
''' finish list and the players' order.
''' </summary>
Public Class ColorListTests

    ''' <summary>
    ''' Writes the lines to a temp file, reads them with readColorList and deletes the file, so each
    ''' test feeds the reader exact text.
    ''' </summary>
    Private Shared Function ReadColors(ByVal ParamArray lines As String()) As Cl_Colors
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Dim colors As New Cl_Colors
        colors.readColorList(file)
        IO.File.Delete(file)
        Return colors
    End Function

    <Fact>
    Public Sub WrittenListReadsBackTheSame()
        LoadColorsAndFinishes()
        ' A font colour other than the shipped one checks that the font colour column is written
        ' and read back.
        colorList.ColorSchemas(1).FontColor = Color.Yellow
        Dim file As String = IO.Path.GetTempFileName()
        colorList.writeColorList(file)
        Dim lines As String() = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Dim back As Cl_Colors = ReadColors(lines)
        Assert.Equal(2, back.ColorSchemas.Count)
        For i As Integer = 0 To 1
            Assert.Equal(colorList.ColorSchemas(i).SchemaName, back.ColorSchemas(i).SchemaName)
            Assert.Equal(colorList.ColorSchemas(i).FontColor, back.ColorSchemas(i).FontColor)
            For j As Integer = 0 To 3
                Assert.Equal(colorList.ColorSchemas(i).ColorCollection(j).ColorName, back.ColorSchemas(i).ColorCollection(j).ColorName)
                ' Compared as ARGB numbers because Color equality also compares whether a colour
                ' is a named known colour, and a colour read back need not be.
                Assert.Equal(colorList.ColorSchemas(i).ColorCollection(j).BackColor.ToArgb, back.ColorSchemas(i).ColorCollection(j).BackColor.ToArgb)
            Next
        Next
    End Sub

    <Fact>
    Public Sub BadHeaderLoadsNothing()
        Dim told As Boolean = False
        Answer(Sub(message)
                   told = True
                   message.DialogResult = DialogResult.OK
               End Sub)
        ' The header differs from SchemaName,ColorName,FontColorName,R,G,B; the reader reports
        ' this once and keeps no schema, though the data line is sound.
        Dim colors As Cl_Colors = ReadColors("Schema,Color,Font,R,G,B", "A,Rot,Black,255,0,0")
        Assert.True(told)
        Assert.Empty(colors.ColorSchemas)
    End Sub

    <Fact>
    Public Sub BadLinesAreSkipped()
        Dim skipped As Integer = 0
        Dim skip As Action(Of Form) = Sub(message)
                                          skipped += 1
                                          message.DialogResult = DialogResult.OK
                                      End Sub
        ' Three handlers for the three bad lines, one message box each.
        Answer(skip, skip, skip)
        ' 256 is above a byte, Nonsense is no known colour and the Grün line lacks B, so only Gelb
        ' is kept.
        Dim colors As Cl_Colors = ReadColors("SchemaName,ColorName,FontColorName,R,G,B",
                                             "A,Rot,Black,256,0,0",
                                             "A,Blau,Nonsense,0,0,255",
                                             "A,Grün,Black,0,255",
                                             "A,Gelb,Black,255,255,0")
        Assert.Equal(3, skipped)
        Assert.Equal({"Gelb"}, colors.ColorSchemas(0).ColorCollection.Select(Function(c) c.ColorName).ToArray())
    End Sub

    <Fact>
    Public Sub NextBackColorGoesRoundFromTheFirst()
        LoadColorsAndFinishes()
        Dim schema As Cl_Colors.Cl_DartColorSchema = colorList.getCurrentColorSchema
        ' After the fourth colour the rotation wraps round to colour 0.
        For Each i As Integer In {0, 1, 2, 3, 0}
            Assert.Equal(schema.ColorCollection(i).BackColor, colorList.nextBackColor(Color.Empty))
        Next
        ' resetColorIndex starts the rotation over at colour 0.
        colorList.resetColorIndex()
        Assert.Equal(schema.ColorCollection(0).BackColor, colorList.nextBackColor(Color.Empty))
        ' Switched without a reset to a schema with fewer colours, the current colour goes round it.
        colorList.nextBackColor(Color.Empty)
        colorList.nextBackColor(Color.Empty)
        ' getBackColor returns the colour the last nextBackColor gave, here index 2, without
        ' moving on.
        Assert.Equal(schema.ColorCollection(2).BackColor, colorList.getBackColor(Color.Empty))
        colorList.selectColorSchema("Nacht")
        Dim nacht As Cl_Colors.Cl_DartColorSchema = colorList.getCurrentColorSchema
        nacht.ColorCollection.RemoveAt(3)
        nacht.ColorCollection.RemoveAt(2)
        ' Index 2 over a schema of two colours comes out at colour 0.
        Assert.Equal(nacht.ColorCollection(0).BackColor, colorList.getBackColor(Color.Empty))
    End Sub

    <Fact>
    Public Sub DeletingASchemaSelectsTheFirst()
        LoadColorsAndFinishes()
        colorList.selectColorSchema("Nacht")
        colorList.deleteColorSchema("Klassisch")
        ' With Klassisch gone, Nacht is both the only schema and the current one.
        Assert.Equal({"Nacht"}, colorList.ColorSchemas.Select(Function(s) s.SchemaName).ToArray())
        Assert.Equal("Nacht", colorList.getCurrentColorSchema.SchemaName)
    End Sub

    <Fact>
    Public Sub CopyLeavesTheOriginalAlone()
        LoadColorsAndFinishes()
        ' The copy must not share schemas or colour lists with colorList: a new colour and a
        ' removal in the copy leave the shipped 144,238,144 and four entries.
        Dim copied As Cl_Colors = colorList.copy()
        copied.ColorSchemas(0).ColorCollection(0).BackColor = Color.Red
        copied.ColorSchemas(0).ColorCollection.RemoveAt(1)
        Assert.Equal(Color.FromArgb(144, 238, 144), colorList.ColorSchemas(0).ColorCollection(0).BackColor)
        Assert.Equal(4, colorList.ColorSchemas(0).ColorCollection.Count)
        ' The copy keeps the current schema as well.
        Assert.Equal("Klassisch", copied.getCurrentColorSchema.SchemaName)
    End Sub

    <Fact>
    Public Sub FinishIsFoundForAListedRemainderOnly()
        LoadColorsAndFinishes()
        Dim shown As String = "old"
        Assert.True(finishList.findFinish(100, shown))
        ' 100 is in the finish list; the text is compared trimmed.
        Assert.Equal("T20 D20", shown.Trim)
        ' 169 has no finish; a False result also clears the text to empty, so a caller can show it
        ' as it is.
        Assert.False(finishList.findFinish(169, shown))
        Assert.Equal("", shown)
    End Sub

    <Fact>
    Public Sub MarkedPlayerBeginsAndTheOthersFollowInOrder()
        LoadColorsAndFinishes()
        Dim box As New CheckedListBox
        box.Items.Add("Anna")
        box.Items.Add("Bert", True)
        box.Items.Add("Carl")
        Dim game As New Cl_Game(box, 301, 1)
        ' Bert is checked, so he begins; Anna and Carl follow in list order, and the numbers count
        ' from 0 in play order.
        Assert.Equal({"Bert", "Anna", "Carl"}, game.Cast(Of Cl_Player)().Select(Function(p) p.Name).ToArray())
        Assert.Equal({0, 1, 2}, game.Cast(Of Cl_Player)().Select(Function(p) p.PlayerNumber).ToArray())
        Assert.Equal("Bert", game.getCurrentPLayer.Name)
    End Sub

End Class
