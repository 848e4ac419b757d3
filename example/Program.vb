' A caller of the library: reads the rows of FILE and maps each into its record.
Module Program
    Sub Main(args As String())
        Dim data As New DataSet()
        data.ReadXml(args(0))
        For Each table As DataTable In data.Tables
            ' The reader walks the same rows as table.Rows, one step per row.
            Dim reader As IDataReader = table.CreateDataReader()
            For Each row As DataRow In table.Rows
                reader.Read()
                Try
                    Select Case table.TableName
                        Case "gd" : Print(table.TableName, gdReadFromRs(row))
                        Case "ch" : Print(table.TableName, chReadFromRs(row))
                        Case "la" : Print(table.TableName, laReadFromRs(row))
                        Case "gdRecord" : Print(table.TableName, gdRecord.CreateStructByDataReader(reader))
                    End Select
                Catch ex As Exception
                    Console.WriteLine(table.TableName & ": " & ex.Message)
                End Try
            Next
        Next
    End Sub

    Private Sub Print(tableName As String, record As Object)
        Console.WriteLine(tableName)
        For Each field In record.GetType().GetFields()
            Console.WriteLine("  " & field.Name & " = " & CStr(field.GetValue(record)))
        Next
        If TypeOf record Is gdRecord Then
            Console.WriteLine("  OrderDays = " & String.Join(",", DirectCast(record, gdRecord).OrderDays))
        End If
    End Sub
End Module
