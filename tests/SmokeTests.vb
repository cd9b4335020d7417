Public Class SmokeTests

    Public Shared Sub ValueOrDefaultMapsEmptyToDefault()
        Check.Equal("x", VisualBasicHelpers.ValueOrDefault("", "x"))
    End Sub

End Class
