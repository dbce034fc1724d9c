Namespace TelriLio.UI.Controls
    Public Class PPZNumericTextBox : Inherits BRAMEREXValidatingTextBox

        Enum NumericalTypes
            ''' <summary>Allows real numbers. The value property returns a Double data type if used.</summary>
            FloatingPointNumber

            ''' <summary>Allows real numbers greater than or equal to 0. The value property returns a Double data type if used.</summary>
            FloatingPointNonNegativeNumber

            ''' <summary>Allows integer values. The value property returns an Integer data type if used.</summary>
            IntegerNumber

            ''' <summary>Allows integer values greater than or equal to 0. The value property returns an Integer data type if used.</summary>
            IntegerNonNegativeNumber

            ''' <summary>Allows integer values greater than 0. The value property returns an Integer data type if used.</summary>
            NaturalNumber

            'DOES NOT SUPPORT COMPLEX NUMBERS
        End Enum

#Region " Internal Variables for Regular Expressions "
        ''' <summary>
        ''' The parameterless constructor configures the box for this type.
        ''' </summary>
        Private _numberType As NumericalTypes = NumericalTypes.FloatingPointNumber        'Used for null constructors.

        Friend _patternIntegerFull As String = "^[\-]?[0-9]+$"
        Friend _patternIntegerPartial As String = "^[\-]?[0-9]*$"
        Friend _patternIntegerNonNegFull As String = "^[0-9]+$"
        Friend _patternIntegerNonNegPartial As String = "^[0-9]*$"
        Friend _patternNaturalFull As String = "^[1-9]+[0-9]*$"
        ''' <summary>
        ''' Unlike the other types, the partial pattern needs a leading non-zero digit. The box
        ''' cannot be emptied or start with 0 in this mode.
        ''' </summary>
        Friend _patternNaturalPartial As String = "^[1-9]+[0-9]*$"
        ''' <summary>
        ''' At least one digit must follow the optional point. "5", ".5" and "-1.5" pass. "5." and
        ''' "-" pass only the partial pattern.
        ''' </summary>
        Friend _patternFloatingPointFull As String = "^[\-]?[0-9]*\.?[0-9]+$"
        Friend _patternFloatingPointPartial As String = "^[\-]?[0-9]*[\.]?[0-9]*$"
        Friend _patternFloatingPointPosFull As String = "^[0-9]*\.?[0-9]+$"
        Friend _patternFloatingPointPosPartial As String = "^[0-9]*[\.]?[0-9]*$"
#End Region

        ''' <summary>
        ''' The implicit MyBase.New runs first, installing the "^\S+" defaults and the TextChanged
        ''' handler. These patterns then replace the defaults.
        ''' </summary>
        Sub New()
            ConfigurePatterns()
        End Sub

        Friend Overridable Sub ConfigurePatterns()
            'This routine uses the private member _numberType to set a partial and full pattern. This
            'is called by the property assignor on demand.
            Select Case _numberType
                Case NumericalTypes.FloatingPointNumber
                    Me.PatternPartial = _patternFloatingPointPartial
                    Me.PatternFull = _patternFloatingPointFull
                Case NumericalTypes.FloatingPointNonNegativeNumber
                    Me.PatternPartial = _patternFloatingPointPosPartial
                    Me.PatternFull = _patternFloatingPointPosFull

                Case NumericalTypes.IntegerNumber
                    Me.PatternPartial = _patternIntegerPartial
                    Me.PatternFull = _patternIntegerFull
                Case NumericalTypes.NaturalNumber
                    Me.PatternPartial = _patternNaturalPartial
                    Me.PatternFull = _patternNaturalFull
                Case NumericalTypes.IntegerNonNegativeNumber
                    Me.PatternPartial = _patternIntegerNonNegPartial
                    Me.PatternFull = _patternIntegerNonNegFull

                ' This is reached only by a value outside the enum, such as CType(9,
                ' NumericalTypes).
                Case Else
                    Throw New ArgumentException("Unsupported numerical type: " & CInt(_numberType), "NumberType")
            End Select

        End Sub

        Public Property NumberType() As NumericalTypes
            Get
                Return _numberType
            End Get
            Set(ByVal value As NumericalTypes)
                _numberType = value
                ConfigurePatterns()
                ' The current text is checked against the new partial pattern, and
                ' ValidationFailed is raised if it no longer fits.
                RevalidateText()
            End Set
        End Property

        Public Overridable Property Value() As Double
            Get
                'The contents must be valid in their final form before the value can be read.
                If Not IsValid Then
                    Dim msg As String = "The Value property is not accessible when the contents are invalid."
                    Throw New InvalidOperationException(msg)
                End If

                'Yup, the double/integer distinction is an illusion in order to keep things nice and pretty.
                'Even if we're an integer, the text will cast correctly.
                Value = System.Convert.ToDouble(Me.Text, System.Globalization.CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As Double)
                'Check that the value works in context before setting it. If it doesn't raise an exception.
                Dim s As String = value.ToString(System.Globalization.CultureInfo.InvariantCulture)

                If Not ValidateString(s, True) Then
                    Dim msg As String = "The value specified is invalid based on the current number type."
                    Throw New ArgumentException(msg, "Value")
                End If

                'We should be ok now to set this...
                Me.Text = s
            End Set
        End Property

    End Class
End Namespace
