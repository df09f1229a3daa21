Imports GlobalConstantsNamespace
Imports GlobalVariablesNamespace

Module Program
    Sub Main(args As String())
        Console.WriteLine($"{AV_TEMPLATE} {PATH_TO_FILE_TEMPLATE}{FILE_EXTENSION} {SHEET_NAME}: {PRICE_COLUMN}, {NAME_COLUMN}, {LINK_COLUMN}")
        ' Prints every property notice as name = value.
        SubscribeToPropertyChanged(Sub(name, value) Console.WriteLine($"{name} = {value}"))
        For Each arg In args
            CHAR_160 = arg
        Next
        ' Prints the current value even if no argument changed it or none was given.
        ForceNotifyPropertyChanged("CHAR_160")
    End Sub
End Module
