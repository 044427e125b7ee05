' Loads a comma-separated finish table, each row a remaining score and up to three darts, into an
' in-memory DataTable and looks up suggestions for a given score. readList builds the table and
' fills it from the file, and findFinish queries it. File errors are reported in message boxes.
Imports System.IO
Imports System.Security
Imports Microsoft.VisualBasic.FileIO

Public Class Cl_FinishList
    ''' <summary>
    ''' Columns are Rest (Int32), Dart1, Dart2 and Dart3.
    ''' </summary>
    Private FinishList As DataTable

    Public Sub readList(ByRef fileName As String)

        ' The table is built before the file is opened, so after a file error it exists but is
        ' empty.
        FinishList = New DataTable
        FinishList.TableName = "FinishList"
        'Spalten in Tabelle
        Dim coltemp As DataColumn = New DataColumn()
        coltemp.DataType = Type.GetType("System.Int32")
        coltemp.ColumnName = "Rest"
        FinishList.Columns.Add(coltemp)
        coltemp = New DataColumn()
        coltemp.DataType = Type.GetType("System.String")
        coltemp.ColumnName = "Dart1"
        FinishList.Columns.Add(coltemp)
        coltemp = New DataColumn()
        coltemp.DataType = Type.GetType("System.String")
        coltemp.ColumnName = "Dart2"
        FinishList.Columns.Add(coltemp)
        coltemp = New DataColumn()
        coltemp.DataType = Type.GetType("System.String")
        coltemp.ColumnName = "Dart3"
        FinishList.Columns.Add(coltemp)

        Try

            Using MyReader As TextFieldParser = New TextFieldParser(fileName)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.SetDelimiters(",")
                MyReader.TrimWhiteSpace = True


                Dim currentLine As String()
                Dim datazeile As DataRow
                Dim datafeld As Integer
                ' Rest,Dart1,Dart2,Dart3()
                If Not MyReader.EndOfData() Then
                    currentLine = MyReader.ReadFields
                End If

                Do Until MyReader.EndOfData
                    Try
                        datazeile = FinishList.NewRow()

                        currentLine = MyReader.ReadFields
                        ' Fields go into columns by position, so the file's columns must be Rest,
                        ' Dart1, Dart2, Dart3. The Rest text is converted to Int32 on assignment,
                        ' and columns missing from a short line stay DBNull.
                        For datafeld = 0 To currentLine.GetUpperBound(0)
                            datazeile(datafeld) = currentLine(datafeld)
                        Next
                        FinishList.Rows.Add(datazeile)


                    Catch ex As MalformedLineException
                        MsgBox("Zeile " & ex.Message & "ist nicht gültig und wird übersprungen.")
                    End Try
                Loop

            End Using

        Catch ex As FileNotFoundException
            Beep()
            MsgBox("File " & fileName & " nicht gefunden!" & vbNewLine & vbNewLine & "Finish können nicht vorgeschlagen werden.")
        Catch ex As SecurityException
            Beep()
            MsgBox("Sicherheitsausnahme bei Öffnen von File " & fileName & "!" & vbNewLine & vbNewLine & "Finish können nicht vorgeschlagen werden." & vbNewLine & ex.Message)
        Catch ex As UnauthorizedAccessException
            Beep()
            MsgBox("Unberechtigter Zugriff auf File " & fileName & "!" & vbNewLine & vbNewLine & "Finish können nicht vorgeschlagen werden." & vbNewLine & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' readList must run first, because FinishList is Nothing before that. When no row matches,
    ''' the function returns False and toDisplay is empty.
    ''' </summary>
    Public Function findFinish(ByVal rest As Int32, ByRef toDisplay As String) As Boolean
        ' Assigning to the function name sets the value returned when the loop below completes.
        findFinish = True

        toDisplay = ""
        ' Filter expression on the Int32 column; a rest of 40 becomes "Rest = 40".
        Dim dataRows As DataRow() = FinishList.Select("Rest = " & rest.ToString)
        If dataRows.Length <= 0 Then
            Return False
        End If
        ' Gives one output line per matching row, with Dart1 to Dart3 each followed by a space.
        ' DBNull prints as empty, so the row 40,D20 gives "D20   " and a line break.
        For Each row As DataRow In dataRows
            For i As Integer = 1 To row.ItemArray.GetUpperBound(0)   ' 0-Index ist Rest
                toDisplay = toDisplay & row.Item(i).ToString & " "
            Next

            toDisplay = toDisplay & vbNewLine
        Next

    End Function

End Class
