' Stand-in for the ConvenientLib library, which is not to be had. It holds only the member that
' modComRecord calls and hands the mapping of a reader row onto a structure to Dapper.
Namespace ConvenientLib.Common.Sqls
    Public Module Sqls
        ''' <summary>
        ''' Fills record from the reader's current row: each column fills the public field of the
        ''' same name (case ignored), converted to the field's type. A NULL column, or a field that
        ''' no column names, gets the field's default.
        ''' </summary>
        <Extension()>
        Public Sub SetFieldsFromStruct(Of T As Structure)(ByRef record As T, dr As IDataReader)
            record = dr.GetRowParser(Of T)()(dr)
        End Sub
    End Module
End Namespace
