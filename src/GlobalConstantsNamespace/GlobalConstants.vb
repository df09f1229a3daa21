' Gathers fixed text used across the program: a validation message, a site address, a sheet name,
' file path and extension parts, spreadsheet column names and a yes marker.
Namespace GlobalConstantsNamespace
    Public Module GlobalConstants
        Public ReadOnly Property MAX_PRICE_LESS_THAN_MIN_PRICE_MSG As String = "Maximum price is less than minimum price"
        Public ReadOnly Property AV_TEMPLATE As String = "https://cars.av.by"
        Public ReadOnly Property SHEET_NAME As String = "Sheet1"
        Public ReadOnly Property PATH_TO_FILE_TEMPLATE As String = "data"
        Public ReadOnly Property FILE_EXTENSION As String = ".xlsx"
        ''' <summary>
        ''' The three column names below label the spreadsheet's price, name and link columns.
        ''' </summary>
        Public ReadOnly Property PRICE_COLUMN As String = "price"
        Public ReadOnly Property NAME_COLUMN As String = "name"
        Public ReadOnly Property LINK_COLUMN As String = "link"
        Public ReadOnly Property YES As String = "Yes"

    End Module
End Namespace
