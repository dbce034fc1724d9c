' Restricts typing to the shape (ddd)ddd-dddd. The full pattern accepts only a complete number,
' while the partial one accepts any leading piece down to empty, so "(55" passes while typing but
' is not yet valid.
Namespace TelriLio.UI.Controls
    Public Class BRAMEREXPhoneNumberTextBox : Inherits BRAMEREXValidatingTextBox

        Sub New()
            MyBase.New()

            'Override what the base constructor does - these are much cooler...
            Me.PatternFull = "^\(\d\d\d\)\d\d\d-\d\d\d\d$"
            ' Nested atomic groups list each prefix, from the full number back to the empty
            ' string.
            Me.PatternPartial = "^(?>^\(\d\d\d\)\d\d\d-\d\d\d\d$|^(?>^\(\d\d\d\)\d\d\d-\d\d\d$|^(?>^\(\d\d\d\)\d\d\d-\d\d$|" & _
                "^(?>^\(\d\d\d\)\d\d\d-\d$|^(?>^\(\d\d\d\)\d\d\d-$|^(?>^\(\d\d\d\)\d\d\d$|^(?>^\(\d\d\d\)\d\d$|^(?>^\(\d\d\d\)\d$|" & _
                "^(?>^\(\d\d\d\)$|^(?>^\(\d\d\d$|^(?>^\(\d\d$|^(?>^\(\d$|^(?>^\($|^$)))))))))))))$"


        End Sub

    End Class
End Namespace
