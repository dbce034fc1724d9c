Imports System.Text.RegularExpressions
Imports System.ComponentModel

Namespace TelriLio.UI.Controls
    '''<summary>Abstract textbox class to support custom validating textboxes.</summary>
    '''
    '''<remarks>The class provides facilities for validating string entry against regular expressions. Classes inheriting
    '''from this base class utilize two regular expressions, one to validate partially complete entry, and one for
    '''fully complete with the appropriate data type.
    '''
    '''Whenever text is changed inside the textbox, the partial regex is used to determine if the textbox contents so far
    '''are valid. If they are not, the change is rejected and a ValidationFailed event is fired. This may be canceled
    '''by the event's handler, so the change is not reverted. In this way, classes such as a numeric textbox can prevent
    '''entry of non-numeric text.
    '''
    '''If the partial RegEx is satisfied so that the change is not already reverted, a ValueChanged event fires.</remarks>
    Public MustInherit Class BRAMEREXValidatingTextBox : Inherits TextBox

        '''<summary>Raised when a keystroke causes the pattern to be violated or the user attempts
        '''to exit the control with the pattern violated.</summary>
        '''
        '''<remarks>Leaving the textbox with an invalid pattern causes the event to be fired every
        '''time the conrol regains focus.</remarks>
        Public Event ValidationFailed As CancelEventHandler

        '''<summary>Occurs whenever the text changes and the match is valid.</summary>
        Public Event ValueChanged As EventHandler

        '''<summary>The regex used for partial interpretation of the textbox contents. The class
        '''checks the contents with this regex everytime the pattern is changed.</summary>
        Private _regexPartial As Regex = Nothing
        '''<summary>The regex used for final interpretation of the textbox contents. This should
        '''match only complete entries for the desired data type. This object is newed every time
        '''the pattern is changed.</summary>
        Private _regexFull As Regex = Nothing

        '''<summary>The previous legal contents of the textbox.</summary>
        Private _previousText As String = String.Empty
        '''<summary>The actual partial pattern being used for evaluation.</summary>
        Private _partialPattern As String = String.Empty
        '''<summary>The actual full pattern being used for evaluation.</summary>
        Private _fullPattern As String = String.Empty

        '''<summary>True if the control's text value should be set without processing associated events.</summary>
        Private _supressTextEvent As Boolean = False

        '''<summary>Constructor.</summary>
        Sub New()
            'Permit everything by default. Derived classes should preferably always override these defaults
            'in their constructors.
            Me.PatternPartial = "^\S+"
            ' Both regexes are built here before the TextChanged handler is attached, so the
            ' handler never runs against a Nothing regex.
            Me.PatternFull = "^\S+"

            ' Validation is driven from TextChanged, so it checks the text after the change has
            ' been applied. This applies to typing, pasting and setting Text in code.
            AddHandler TextChanged, AddressOf Me.ValidatingTextBox_TextChanged
        End Sub

        '''<summary>Object representing the regular expression used to validate the contents
        '''of the textbox when the data is complete.</summary>
        Public Overridable Property PatternFull() As String
            Get
                Return _fullPattern
            End Get
            Set(ByVal Value As String)
                ' The check comes before any assignment, so a rejected value leaves the previous
                ' pattern and regex in use.
                If (Value Is Nothing) OrElse (Value.Length = 0) Then
                    Throw New ArgumentException("Pattern cannot be a zero length string.", "PatternFull")
                End If

                _fullPattern = Value
                ' The regex is compiled once per assignment, so each keystroke check reuses it and
                ' setting the pattern is the costly step.
                _regexFull = New Regex(_fullPattern, RegexOptions.Compiled)
            End Set
        End Property

        '''<summary>Object representing the regular expression used to do tests on characters
        '''input as the user enters text.</summary>
        Public Overridable Property PatternPartial() As String
            Get
                Return _partialPattern
            End Get
            Set(ByVal Value As String)
                If (Value Is Nothing) OrElse (Value.Length = 0) Then
                    Throw New ArgumentException("Pattern cannot be a zero length string.", "PatternPartial")
                End If

                _partialPattern = Value
                _regexPartial = New Regex(_partialPattern, RegexOptions.Compiled)
            End Set
        End Property

        '''<summary>Gets whether the contents of the textbox are valid final input. This depends on
        '''whether the contents match the pattern in PatternFull.</summary>
        Public Overridable ReadOnly Property IsValid() As Boolean
            Get
                Return _regexFull.IsMatch(Me.Text)
            End Get
        End Property

        '''<summary>Gets whether the contents of the textbox are valid partially input. This depends on
        '''whether the contents match the pattern in PatternPartial.</summary>
        Public Overridable ReadOnly Property IsValidPartial() As Boolean
            Get
                Return (_regexPartial.IsMatch(Me.Text))
            End Get
        End Property

        '''<summary>Checks the given text against one of the expressions as this class is set
        '''up to use.</summary>
        '''<param name="text">The text to check against the current settings.</param>
        '''<param name="useFinal">If set to true, the validation is done using the PatternFull and
        '''IsValid properties. If false, PatternPartial and IsValidPartial are
        '''used instead.</param>
        '''<returns>True If the given text matches the current criteria, False Otherwise.</returns>
        Public Overridable Function ValidateString(ByVal text As String, ByVal useFinal As Boolean) As Boolean
            ' IIf returns Object, hence the CType. Both fields are only read, so evaluating both
            ' branches has no side effect.
            Dim re As Regex = CType(IIf(useFinal, _regexFull, _regexPartial), Regex)
            Return re.IsMatch(text)
        End Function

        Private Sub ValidatingTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _supressTextEvent Then Return

            'Ensure entry is valid partially
            Dim previous As String = _previousText
            ' This is recorded before the check. If a ValidationFailed handler keeps the change,
            ' the kept text becomes the baseline for the next revert.
            _previousText = Text 'Assume validation passes
            If Not IsValidPartial Then
                'Text is not partially valid. Either cancel or revert the change.
                If Fire_ValidationFailed() Then
                    'Revert the change.
                    Dim ss As Integer = Me.SelectionStart
                    ' When the text itself has not changed, there is no earlier text to go back to.
                    If previous = Text Then previous = String.Empty
                    _previousText = previous
                    ' Setting the text without events keeps the revert from re-entering this
                    ' handler and from raising ValueChanged.
                    SetTextWithoutEvents(previous)
                    ' The caret goes back one place, clamped to the restored text. Example: typing
                    ' "a" after "12" leaves ss = 3, previous.Length = 2, so the caret lands at 2.
                    Dim targetSS As Integer = Math.Max(0, Math.Min(ss - 1, previous.Length))
                    MyBase.Select(targetSS, 0)
                End If

                ' This returns whether or not the change was reverted, so ValueChanged fires only
                ' for partially valid text.
                Return
            End If

            Fire_ValueChanged()
        End Sub

        '''<summary>Sets the Text property of the object without processing the
        '''TextChanged validation. This is facilitated by a flag that the
        '''TextChanged handler checks.</summary>
        Friend Sub SetTextWithoutEvents(ByVal text As String)
            ' Suppression is cleared only if it was off on entry, so nested calls keep it on until
            ' the outermost call finishes.
            Dim OldSupressValue As Boolean = _supressTextEvent
            _supressTextEvent = True
            Me.Text = text
            If Not OldSupressValue Then
                _supressTextEvent = False
            End If
        End Sub

        '''<summary>Causes revalidation using the current text. Exposes a method by which
        '''the derived classes can cause a revalidate of the ValidatingTextBox_TextChanged
        '''function. This is facilitated by calling the event handler ourselves.</summary>
        '''
        '''<remarks>Basically, derived classes should call this function without arguments
        '''when a change in a property is deemed to affect the valid formatting of the textbox
        '''contents. For example, the BRAMEREXNumericTextBox class uses this to cause revalidation
        '''when its number type is changed.</remarks>
        Public Sub RevalidateText()
            ' This runs even when the text has not changed. It does nothing if called while
            ' SetTextWithoutEvents is active.
            ValidatingTextBox_TextChanged(Me, EventArgs.Empty)
        End Sub

        '''<summary>Fires a ValidationFailed event and returns whether the change
        '''should be reverted.</summary>
        Private Function Fire_ValidationFailed() As Boolean
            ' Cancel = True means "revert the change". A handler sets Cancel to False to keep the
            ' invalid text.
            Dim e As New CancelEventArgs(True) 'Assume true, let the user cancel
            RaiseEvent ValidationFailed(Me, e)

            Return e.Cancel
        End Function

        '''<summary>Fires the ValueChanged event.</summary>
        Private Sub Fire_ValueChanged()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

    End Class
End Namespace
