' Declares a structure pairing a column name with its type, both strings.
Imports Microsoft.VisualBasic
Module MdlConvert
    Structure ColumnInfo
        Dim ColName, ColType As String
    End Structure

End Module
