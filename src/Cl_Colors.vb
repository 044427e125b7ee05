' Loads named colour schemas from a comma-separated file, hands out each schema's background
' colours in turn, and writes the schemas back in the same layout. readColorList checks the header
' with hdlHeaderLine and each colour line with hdlColorLine, then groups the colours into
' Cl_DartColorSchema objects held in ColorSchemas. currentSchemaIndex selects the schema that
' nextBackColor, getBackColor, getFontColor and getCurrentColorSchema read. nextColorIndex is the
' round-robin position: nextBackColor advances it, getBackColor only reads it and resetColorIndex
' clears it. File and format errors are reported to the user in message boxes. copy makes an
' independent copy of the schemas, the colours and both indexes.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Security
Imports System.Collections.ObjectModel

''' <summary>
''' Farben laden und bereitstellen
''' Verbindung zwischen Farb-Namen und RGB-Wert
''' RGB in Datei mit Datentyp Byte
''' </summary>
Public Class Cl_Colors
    ''' <summary>
    ''' Holds the header fields once hdlHeaderLine has accepted them.
    ''' </summary>
    Private ColorHeaders As String()
    ''' <summary>
    ''' Column positions of a file line, in file order. The member names also form the header text
    ''' that writeColorList writes, and Length (6) is the number of columns a line must have.
    ''' </summary>
    Private Enum ColorInfoIndex
        SchemaName
        ColorName
        FontColorName
        R
        G
        B
        Length
    End Enum
    ''' <summary>
    ''' One background colour of a schema, together with the schema name and colour name read from
    ''' the file.
    ''' </summary>
    Public Class Cl_DartColor
        Public BackColor As Color
        Public ColorSchemaName As String
        Public ColorName As String
        Public Sub New(ByVal backcolor As Color)
            Me.BackColor = backcolor
        End Sub
    End Class
    ''' <summary>
    ''' A named set of background colours that share one font colour. The list keeps file order,
    ''' which is the order in which nextBackColor hands the colours out.
    ''' </summary>
    Public Class Cl_DartColorSchema
        Public SchemaName As String
        Public FontColor As Color
        Private ControlColor As Color
        Public ColorCollection As Collection(Of Cl_DartColor)
        ''' <summary>
        ''' Removes and returns the first colour with this name, or Nothing if no colour matches.
        ''' Because it returns right after Remove, the enumerator is never advanced once the
        ''' collection has changed.
        ''' </summary>
        Public Function deleteColor(ByVal colorName As String) As Cl_DartColor
            For Each lcldartcolor In ColorCollection
                If lcldartcolor.ColorName = colorName Then
                    ColorCollection.Remove(lcldartcolor)
                    Return lcldartcolor
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Linear search by name. With duplicate names the first one wins, and an absent name gives
        ''' Nothing.
        ''' </summary>
        Public Function getColorByName(ByVal colorName As String) As Cl_DartColor
            For Each lcldartcolor In ColorCollection
                If lcldartcolor.ColorName = colorName Then
                    Return lcldartcolor
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Derives a grey from the schema's colours and stores it in ControlColor. Each channel is
        ''' averaged over all colours, then the three channel means are averaged and that value is
        ''' used for R, G and B. Example: (255,0,0) and (0,0,255) give channel means 127.5, 0 and
        ''' 127.5, which the Integer variables store as 128, 0 and 128; (128+128+0)/3 is 85.33,
        ''' stored as 85, so the result is (85,85,85).
        ''' </summary>
        Public Function getControlColor() As Color
            ' Wenn nix drin ist, soll was rotes naturlich kommen
            ' Auf welcher Farbe rot am besten stehen wuerde
            ' Helligkeit auf Durchschnittshell ausrichten

            If (ColorCollection.Count = 0) Then
                ' An empty schema has no average to take, and returning here also keeps count from
                ' being 0 in the divisions below.
                ControlColor = Color.Red
                Return ControlColor
            End If
            Dim r As Integer, g As Integer, b As Integer
            Dim count As Integer
            For Each dartcolor In ColorCollection

                r += dartcolor.BackColor.R
                g += dartcolor.BackColor.G
                b += dartcolor.BackColor.B
                count += 1
            Next
            ' "/" yields a Double, and assigning it to an Integer rounds to the nearest whole
            ' number, with halves going to the even neighbour.
            r = r / count
            g = g / count
            b = b / count
            r = (r + b + g) / 3
            g = r
            b = r

            ControlColor = Color.FromArgb(r, g, b)
            Return ControlColor
        End Function
        ''' <summary>
        ''' A new schema starts with no colours; ControlColor stays Empty until getControlColor
        ''' computes it.
        ''' </summary>
        Public Sub New(ByVal SchemaName As String, ByVal FontColor As Color)
            Me.SchemaName = SchemaName
            Me.FontColor = FontColor
            ColorCollection = New Collection(Of Cl_DartColor)
            ControlColor = Color.Empty
        End Sub

    End Class
    ''' <summary>
    ''' Collection mit Farbschemata
    ''' </summary>
    Public ReadOnly ColorSchemas As Collection(Of Cl_DartColorSchema)
    ''' <summary>
    ''' Dateiname, von dem die Farben geladen wurden
    ''' </summary>
    Private ColorFileName As String
    ''' <summary>
    ''' zuletzt vergebener Farbenindex
    ''' </summary>
    Private nextColorIndex As Integer = 0
    ''' <summary>
    ''' Akt. Schemaindex
    ''' </summary>
    Private currentSchemaIndex As Integer = -1
    ''' <summary>
    ''' merker fuer die Form Config, ob die letzte Farbe vergeben wurde.
    ''' Um zu wissen, ob man die Ansicht updaten muss
    ''' </summary>
    Public ColorsChanged As Boolean = False
    ''' <summary>
    ''' aktuelles Farbschema löschen
    ''' wird von Form-Config aufgerufen
    ''' </summary>
    Public Sub deleteColorSchema(ByVal schemaName As String)

        ' Only the first schema with this name is removed; an unknown name changes nothing.
        Dim index = -1
        For i As Integer = 0 To ColorSchemas.Count - 1
            If ColorSchemas(i).SchemaName = schemaName Then
                index = i
                Exit For
            End If
        Next

        If index >= 0 Then
            ColorSchemas.RemoveAt(index)
            ' After a removal the first schema becomes current, whichever was selected before.
            ' nextColorIndex is kept, and getBackColor wraps it with Mod into the new schema's
            ' range.
            currentSchemaIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Farben werden round-Robin vergeben
    ''' </summary>
    Public Function nextBackColor(ByRef oldColor As Color) As Color
        ' Each guard returns the caller's colour unchanged when no schema is selected, none is
        ' loaded, or the current one has no colours, so callers pass their present colour as the
        ' fallback.
        If currentSchemaIndex < 0 Then
            Return oldColor
        End If

        If ColorSchemas.Count = 0 Then
            Return oldColor
        End If

        If ColorSchemas(currentSchemaIndex).ColorCollection.Count = 0 Then
            Return oldColor
        End If

        ' Trace with three colours, starting from index 0: the first call makes the index 1 and
        ' returns item 0, the next makes it 2 and returns item 1, then 3 reaches the count, so the
        ' index goes back to 0 and item 2 is returned. An index left over from a larger schema
        ' also takes this branch and yields the last colour.
        nextColorIndex += 1
        If nextColorIndex >= ColorSchemas(currentSchemaIndex).ColorCollection.Count Then
            nextColorIndex = 0
            Return ColorSchemas(currentSchemaIndex).ColorCollection(ColorSchemas(currentSchemaIndex).ColorCollection.Count - 1).BackColor

        End If
        Return ColorSchemas(currentSchemaIndex).ColorCollection(nextColorIndex - 1).BackColor
    End Function
    ''' <summary>
    ''' Uses the same fallbacks as nextBackColor but leaves nextColorIndex as it is, so repeated
    ''' calls give the same colour. With three colours, index 2 gives item 1, and index 5 gives
    ''' (5-1) Mod 3, which is item 1.
    ''' </summary>
    Public Function getBackColor(ByRef oldColor As Color) As Color
        If currentSchemaIndex < 0 Then
            Return oldColor
        End If
        If ColorSchemas.Count = 0 Then
            Return oldColor
        End If
        If ColorSchemas(currentSchemaIndex).ColorCollection.Count = 0 Then
            Return oldColor
        End If

        ' Returns the colour at nextColorIndex - 1 without advancing. Index 0 maps to the first
        ' colour, and that includes the state right after the last colour was handed out.
        ' An index left from a schema with more colours goes round this one.
        Return ColorSchemas(currentSchemaIndex).ColorCollection(IIf(nextColorIndex = 0, nextColorIndex, nextColorIndex - 1) Mod ColorSchemas(currentSchemaIndex).ColorCollection.Count).BackColor
    End Function
    ''' <summary>
    ''' Needs a selected, loaded schema but no colours, so an empty schema still supplies its font
    ''' colour.
    ''' </summary>
    Public Function getFontColor(ByRef oldColor As Color) As Color
        If currentSchemaIndex < 0 Then
            Return oldColor
        End If

        If ColorSchemas.Count = 0 Then
            Return oldColor
        End If

        Return ColorSchemas(currentSchemaIndex).FontColor
    End Function
    ''' <summary>
    ''' Index wieder auf 0 setzen (neu anfangen)
    ''' </summary>
    Public Sub resetColorIndex()
        nextColorIndex = 0
    End Sub
    ''' <summary>
    ''' Es kann zwischen gespeicherten Farbschemata umgeschalten werden
    ''' </summary>
    Public Sub selectColorSchema(ByVal SchemaName As String)
        ' The loop does not stop at a match, so with duplicate names the last one is selected. An
        ' unknown name leaves the selection as it was, and nextColorIndex is not reset.
        For i As Integer = 0 To ColorSchemas.Count - 1
            If ColorSchemas(i).SchemaName = SchemaName Then
                currentSchemaIndex = i
            End If
        Next

    End Sub
    ''' <summary>
    ''' Werde vom Config Dialog gebraucht, um die Listbox zu füllen
    ''' </summary>
    Public Function getCurrentColorSchema() As Cl_DartColorSchema
        ' currentSchemaIndex must point into ColorSchemas; with -1 or an empty collection the
        ' indexer throws ArgumentOutOfRangeException.
        Return ColorSchemas(currentSchemaIndex)
    End Function
    ''' <summary>
    ''' readColorList uses this to decide whether a line opens a new schema.
    ''' </summary>
    Public Function colorSchemasContains(ByVal schemaName As String) As Boolean
        For i As Integer = 0 To ColorSchemas.Count - 1
            If ColorSchemas(i).SchemaName = schemaName Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Farbliste wieder in Datei schreiben
    ''' für Änderungen
    ''' </summary>
    Public Sub writeColorList(ByRef fileName As String)
        ' Errors are shown to the user and not rethrown, so the caller cannot tell whether the
        ' file was written.
        Try
            ' File.CreateText overwrites an existing file.
            ' Using closes the file also when a write fails.
            Using sw As StreamWriter = File.CreateText(fileName)
            ' Built from the enum names, the header reads
            ' SchemaName,ColorName,FontColorName,R,G,B, which hdlHeaderLine accepts when the file
            ' is read again.
            sw.WriteLine(ColorInfoIndex.SchemaName.ToString + "," + ColorInfoIndex.ColorName.ToString + "," + ColorInfoIndex.FontColorName.ToString + "," + _
            ColorInfoIndex.R.ToString + "," + ColorInfoIndex.G.ToString + "," + _
            ColorInfoIndex.B.ToString)

            ' One line per colour, with the schema's font colour repeated on each of its lines. A
            ' schema without colours writes no line, so it is not there after the file is read
            ' back.
            For Each lclColorSchema In ColorSchemas
                For Each lclColor In lclColorSchema.ColorCollection
                    ' ToKnownColor gives the font colour as a name that Color.FromName reads back.
                    ' Nothing is quoted, so names must not contain commas to keep the column count
                    ' intact.
                    sw.WriteLine(lclColorSchema.SchemaName + "," + lclColor.ColorName + "," + lclColorSchema.FontColor.ToKnownColor.ToString + "," + _
                        lclColor.BackColor.R.ToString + "," + _
                        lclColor.BackColor.G.ToString + "," + _
                        lclColor.BackColor.B.ToString)
                Next

            Next
            sw.Flush()
            sw.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Fehler beim Schreiben der Farbschemata in eine Datei." + vbNewLine + vbNewLine + "Dateiname: " + fileName + vbNewLine + vbNewLine + ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub readColorList(ByRef fileName As String)
        ColorFileName = fileName
        Dim lclcolor As Color
        Try
            ' Fields are split at commas and trimmed, so " 12 " reads as "12".
            Using MyReader As TextFieldParser = New TextFieldParser(fileName)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.SetDelimiters(",")
                MyReader.TrimWhiteSpace = True

                Dim currentLine As String()
                Dim headererror As String = ""
                Dim lineCounter As Integer = 0

                Try
                    ' The first line must be a header. An empty file skips the loop, and no schema
                    ' is read.
                    If Not MyReader.EndOfData() Then
                        currentLine = MyReader.ReadFields
                        lineCounter = 1
                        ' A line without a comma yields a single field and cannot be a header.
                        ' This exception and the one from hdlHeaderLine end the whole read, since
                        ' they are caught outside the loop.
                        If Not currentLine.Length > 1 Then
                            Throw New MaleFormedColorInfoException(lineCounter.ToString + "der Farbinformation enthält keine Kommata,")
                        End If
                        If Not hdlHeaderLine(currentLine, headererror) Then
                            Throw New MaleFormedColorInfoException(headererror)
                        End If
                    End If

                    ' A failing line raises MalformedLineException, either from the parser itself
                    ' or from a False result of hdlColorLine. It is caught per line, so reading
                    ' goes on unless the user chooses Cancel.
                    Do Until MyReader.EndOfData
                        Try
                            currentLine = MyReader.ReadFields
                            lineCounter += 1
                            If Not hdlColorLine(currentLine, headererror, lineCounter) Then
                                Throw New MalformedLineException(headererror)
                            End If
                            ' A new schema name adds a schema and moves currentSchemaIndex to it;
                            ' from a starting value of -1 the first schema gets index 0. Every
                            ' colour is added at that index, so the lines of one schema must stand
                            ' together. The font colour comes from each schema's first line only.
                            If Not colorSchemasContains(currentLine(ColorInfoIndex.SchemaName)) Then
                                Dim Schema As Cl_DartColorSchema = New Cl_DartColorSchema(currentLine(ColorInfoIndex.SchemaName), _
                                                                                         Color.FromName(currentLine(ColorInfoIndex.FontColorName)))
                                ColorSchemas.Add(Schema)
                                currentSchemaIndex += 1
                            End If
                            ' Line passt überhaupt für eine Farbe?
                            lclcolor = Color.FromArgb(Val(currentLine(ColorInfoIndex.R)), Val(currentLine(ColorInfoIndex.G)), Val(currentLine(ColorInfoIndex.B)))
                            Dim lclDartColor As Cl_DartColor = New Cl_DartColor(lclcolor)
                            With lclDartColor
                                .ColorSchemaName = currentLine(ColorInfoIndex.SchemaName)
                                .ColorName = currentLine(ColorInfoIndex.ColorName)
                            End With
                            ColorSchemas(currentSchemaIndex).ColorCollection.Add(lclDartColor)

                        Catch ex As MalformedLineException
                            ' The message begins with hdlColorLine's text, such as "5: Spalte
                            ' fehlt,", so it reads "Zeile 5: Spalte fehlt, ist damit nicht
                            ' gültig". Cancel stops reading and keeps the colours read so far.
                            If MessageBox.Show("Datei: " & fileName & vbNewLine & "Zeile " & ex.Message & " ist damit nicht gültig und wird übersprungen.", _
                                            "Fehler in Farbdatei", _
                                             MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then Exit Do
                        End Try
                    Loop

                Catch ex As MaleFormedColorInfoException
                    ' A bad header means no colour line of this file is read.
                    MsgBox("Es trat ein Fehler beim Lesen der Farbinformation aus File " & fileName & " auf." + vbNewLine + ex.Message + vbNewLine + "Farben können nicht verwendet werden.")
                Catch Exception As Exception
                    ' Any other error, such as a failed conversion or index, also ends the read;
                    ' colours already added stay in ColorSchemas.
                    MsgBox("Es trat ein Fehler beim Lesen der Farbinformation aus File " & fileName & " auf." + vbNewLine + Exception.Message + vbNewLine + "Farben können nicht verwendet werden.")
                    currentSchemaIndex = -1
                End Try
            End Using
        Catch ex As FileNotFoundException
            Beep()
            MsgBox("File " & fileName & " nicht gefunden!" & vbNewLine & vbNewLine & "Farben können nicht verwendet werden.")
        Catch ex As SecurityException
            Beep()
            MsgBox("Sicherheitsausnahme bei Öffnen von File " & fileName & "!" & vbNewLine & vbNewLine & "Farben können nicht verwendet werden." & vbNewLine & ex.Message)
        Catch ex As UnauthorizedAccessException
            Beep()
            MsgBox("Unberechtigter Zugriff auf File " & fileName & "!" & vbNewLine & vbNewLine & "Farben können nicht verwendet werden." & vbNewLine & ex.Message)
            currentSchemaIndex = -1
        End Try

        ' Runs whatever happened above and selects the first schema. With none loaded, the
        ' ColorSchemas.Count checks in the colour getters return the caller's colour instead.
        currentSchemaIndex = 0  ' select first Schema
    End Sub
    ''' <summary>
    ''' Returns False for the first failed check and sets errortext to the line number and a reason
    ''' ending in a comma; readColorList wraps that text in a MalformedLineException. The length
    ''' check comes first, so the later column indexes stay in range.
    ''' </summary>
    Private Function hdlColorLine(ByVal colorline As String(), ByRef errortext As String, ByVal linenumber As Integer) As Boolean
        ' Genug Spalten?
        If colorline.Length < ColorInfoIndex.Length Then
            errortext = linenumber.ToString & ": Spalte fehlt,"
            Return False
        End If
        If colorline(ColorInfoIndex.SchemaName).Trim.Length <= 0 Then
            errortext = linenumber.ToString & " fehlt Schemaname,"
            Return False
        End If
        If colorline(ColorInfoIndex.ColorName).Trim.Length <= 0 Then
            errortext = linenumber.ToString & " fehlt Colorname,"
            Return False
        End If
        Dim r, g, b As Integer
        Dim fontcolor As Color
        ' Color.FromName gives all channels 0 for a name it does not know, so zero RGB with a name
        ' other than Black marks an unknown name.
        fontcolor = Color.FromName(colorline(ColorInfoIndex.FontColorName).Trim)
        If fontcolor.R = 0 And fontcolor.B = 0 And _
            fontcolor.G = 0 And fontcolor.Name <> "Black" Then
            errortext = linenumber.ToString & " enthält keinen gültigen Windows-Farbnamen in Spalte FontColorName,"
            Return False
        End If
        ' IsNumeric runs first because Val would read text like "abc" as 0, and that would pass
        ' the range test.
        If Not IsNumeric(colorline(ColorInfoIndex.R)) Or _
            Not IsNumeric(colorline(ColorInfoIndex.G)) Or _
            Not IsNumeric(colorline(ColorInfoIndex.B)) Then
            errortext = linenumber.ToString & " enthält einen nicht numerischen Inhalt in R,G oder B"
            Return False
        End If
        r = Val(colorline(ColorInfoIndex.R))
        g = Val(colorline(ColorInfoIndex.G))
        b = Val(colorline(ColorInfoIndex.B))
        ' "256" and "-1" fail here, while "12.7" passes IsNumeric and becomes 13 in r.
        If r > 255 Or r < 0 Or g > 255 Or g < 0 Or b > 255 Or b < 0 Then
            errortext = linenumber.ToString & " enthält einen ungültigen Wert in R,G oder B, "
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Needs at least six fields, compared case-insensitively through ToLower in enum order. Extra
    ''' columns after B are allowed.
    ''' </summary>
    Private Function hdlHeaderLine(ByVal headerline As String(), ByRef errortext As String) As Boolean
        If headerline.Length < ColorInfoIndex.Length Then
            errortext = "Fehlende Spalte in Kopfzeile."
            Return False
        End If

        If headerline(ColorInfoIndex.SchemaName).ToLower = "schemaname" And _
            headerline(ColorInfoIndex.ColorName).ToLower = "colorname" And _
            headerline(ColorInfoIndex.FontColorName).ToLower = "fontcolorname" And _
            headerline(ColorInfoIndex.R).ToLower = "r" And _
            headerline(ColorInfoIndex.G).ToLower = "g" And _
            headerline(ColorInfoIndex.B).ToLower = "b" Then
            ColorHeaders = headerline
        Else
            errortext = "Unbekannter Spaltennamne in Kopfzeile." & vbNewLine & vbNewLine & _
                         "Spaltennamen sind:" & vbNewLine & _
                        "Schema, ColorName, FontColorName, R, G, B" & vbNewLine & vbNewLine & _
                        "Gefunden wurden:" & vbNewLine & _
                        headerline(ColorInfoIndex.SchemaName) & ", " & _
                        headerline(ColorInfoIndex.ColorName) & ", " & _
                        headerline(ColorInfoIndex.FontColorName) & ", " & _
                        headerline(ColorInfoIndex.R) & ", " & _
                        headerline(ColorInfoIndex.G) & ", " & _
                        headerline(ColorInfoIndex.B) & vbNewLine

            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Starts with no schemas and no selection, because currentSchemaIndex is -1.
    ''' </summary>
    Public Sub New()
        ColorSchemas = New Collection(Of Cl_DartColorSchema)
    End Sub
    ''' <summary>
    ''' Eine Kopie zurueckgeben. 
    ''' Beachten: Hier werden Schema und Color-list hart kopiert!
    ''' </summary>
    Public Function copy() As Cl_Colors
        ' Copying both indexes lets the copy continue the round-robin where the source stands.
        ' Each schema and colour is a new object, so edits to the copy leave the source unchanged.
        ' Color is a structure, so colours are copied by value. ColorFileName, ColorHeaders and
        ' ColorsChanged are not carried over.
        Dim colors As Cl_Colors = New Cl_Colors
        colors.currentSchemaIndex = currentSchemaIndex
        colors.nextColorIndex = nextColorIndex

        For Each schema In ColorSchemas
            Dim lclschema = New Cl_DartColorSchema(schema.SchemaName, schema.FontColor)
            For Each srcColor In schema.ColorCollection
                Dim lclcolor As Cl_DartColor = New Cl_DartColor(srcColor.BackColor)
                lclcolor.ColorName = srcColor.ColorName
                lclcolor.ColorSchemaName = srcColor.ColorSchemaName
                lclschema.ColorCollection.Add(lclcolor)
            Next
            colors.ColorSchemas.Add(lclschema)
        Next
        Return colors
    End Function

End Class
