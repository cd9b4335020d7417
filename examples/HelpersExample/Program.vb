Imports app

''' <summary>Checks a quantity and a price the way a form would, and prints them as a fixed-width line.</summary>
Module Program

    Sub Main()
        Dim quantity As String = "12", price As Decimal = 1234.565D
        If Not VisualBasicHelpers.Valid.IsNumber(quantity, 1, 3) Then Throw New ArgumentException("quantity")
        Dim name As String = CStr(VisualBasicHelpers.ValueOrDefault(DBNull.Value, "(no name)"))
        Console.WriteLine(VisualBasicHelpers.Left(name, " ", 10) & VisualBasicHelpers.Right(quantity, " ", 4) &
                          VisualBasicHelpers.Right(CStr(VisualBasicHelpers.Round(price, 2)), " ", 10))
        Console.WriteLine("Shift_JIS bytes of ""数量"": " & VisualBasicHelpers.LenB("数量"))
    End Sub

End Module
