''' <summary>
''' Schema field kinds passed as the Schema DataType (values of SchemaHelper.DataTypes).
''' </summary>
Public Class SchemaDefinition
    Public Enum enuFormTypes
        Bool = 0
        Numeric = 2
        DateType = 3
        Text = 4
    End Enum
End Class
