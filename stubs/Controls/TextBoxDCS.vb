' Stand-in for DCSCustomControls.TextBoxDCS (outside control library, not available here): a TextBox
' that takes only numbers within its limits for number types, shows cue text while empty, has focus
' colours, text case, Enter-to-next-control and an optional search button.
Namespace DCSCustomControls
    Public Class TextBoxDCS
        Inherits TextBox

        ' Numeric = 2 and AlphaNumeric = 3: callers also set these as plain numbers.
        Public Enum mDatatype
            [String]
            Text
            Numeric
            AlphaNumeric
            mNumerictextbox
            mTextbox
            Phone
            Email
            Character
            CharacterOnly
            Amount
            Numbers
            Alphabets
            Number
            DecimalNumber
            All
            eString
            IntegerValue
            DateTypeNormal
            DATA_TEXT
            IntegerCols
            datatext
            ExceptSplChar
            ExceptSplCharForDescription
            OnlyValue
            [Double]
            Currency
            PhoneNo
            Strings
            NumericData
            StringData
            AllCharacters
            CharString
            EmailID
            Words_Only
            Numeric_Only
            Quantity
            General
            Whole_Number
            Negative_Allowed_Decimal
            IsAlphaNumeric
            IsNumeric
            TYPE_STRING
            DecimalPlaces
            decimalD
            [Integer]
            mMobileNo
            mTimerMobileAndLandLine
            mInteger
            mEmail
            NumberWithNegative
            CharactersOnly
            Number_Both
            Characters_Unsigned
            AlphabaticWithSpace
            Decimals
            Ints
            E_mail
            [Decimal]
            NormalText
            Varchar
            Int
            DcsTextbox
            Integers
            dcsInteger
            mStringType
            mIntType
            NoControl
            TypeDecimal
            GenText
            TextAndNumbers
            mEmpty
            Characters
            Numeric3
        End Enum

        Public Enum mTextFormat
            NoFormatting
            SentenceCase
            UPPERCASE
            lowercase
            ProperCase
            mNone
            CapitalFirstLetter
            AlphaNumericOnly
            General
            Currency
            [Integer]
            Standard
            FirstWordUpper
            AllCaps
            Normal
            None
            TitleCase
            [Nothing]
            NormalText
            Universal
            AnyCase
            MyFormat
            DCSString
            MixedCase
            Colored
            [Default]
            Formatted
            Number
            AllChar
            TYPE_NORMAL
            Anything
            mNoMask
            mCDKey
            _2DecimalPoint
            Text
            IndianCurrency
            Uppercase_letters
            Alphanumeric
            UnFormat
            First_Letter_Capital
            _GeneralText
            OpenText
            dcsPlain
            mTitleCase
            AllDecimal
            Upper
            PlainText
            Sentence
            mTypeOnly
            UnicodeText
            AddCurrentTime
            TwoDecimals
            Number1
            ThreeDecimal
        End Enum

        ' The data types that take numbers only. The other names, numeric-sounding ones included, are
        ' also set on free-text fields (narration, address, names), so they filter nothing.
        Private Shared ReadOnly NumberTypes As mDatatype() = {mDatatype.Amount, mDatatype.Currency, mDatatype.Decimal,
            mDatatype.Decimals, mDatatype.DecimalNumber, mDatatype.DecimalPlaces, mDatatype.Double, mDatatype.Numeric3,
            mDatatype.Numeric_Only, mDatatype.NumericData, mDatatype.TypeDecimal, mDatatype.IsNumeric, mDatatype.Number_Both,
            mDatatype.NumberWithNegative, mDatatype.Negative_Allowed_Decimal, mDatatype.Integers, mDatatype.mIntType,
            mDatatype.mNumerictextbox, mDatatype.dcsInteger, mDatatype.Whole_Number}

        Private ReadOnly look As New FocusLook
        Private ReadOnly cue As New Label With {.Dock = DockStyle.Fill, .ForeColor = Color.Silver, .BackColor = Color.Transparent, .Visible = False}
        Private ReadOnly searchButton As New Label With {.Dock = DockStyle.Right, .Width = 22, .Text = "...", .TextAlign = ContentAlignment.MiddleCenter,
            .BorderStyle = BorderStyle.FixedSingle, .BackColor = SystemColors.Control, .Visible = False, .Cursor = Cursors.Hand}
        Private _format As mTextFormat, _inline As String, _myFont As Font

        Public Property Datatype As mDatatype
        Public Property DecimalPlaces As Integer
        Public Property MinValue As Double
        Public Property MaxValue As Double
        Public Property MaxLines As Double
        Public Property IsNegativeAllowed As Boolean
        Public Property SuppressNavigation As Boolean
        Public Event TButtonClick(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            Controls.Add(searchButton)
            Controls.Add(cue)
            AddHandler searchButton.Click, Sub() RaiseEvent TButtonClick(Me, EventArgs.Empty)
            AddHandler cue.Click, Sub() Focus()
        End Sub

        Public Property FocusBackColor As Color
            Get
                Return look.Back
            End Get
            Set(ByVal value As Color)
                look.Back = value
            End Set
        End Property

        Public Property FocusForeColor As Color
            Get
                Return look.Fore
            End Get
            Set(ByVal value As Color)
                look.Fore = value
            End Set
        End Property

        Public Property ShowSearchButton As Boolean
            Get
                Return searchButton.Visible
            End Get
            Set(ByVal value As Boolean)
                searchButton.Visible = value
            End Set
        End Property

        ' Cue text shown, in Font, while the box is empty and not focused.
        Public Property InlineText As String
            Get
                Return _inline
            End Get
            Set(ByVal value As String)
                _inline = value
                cue.Text = value
                ShowCue()
            End Set
        End Property

        ' The font of the real text; Font alone then only sets the cue text's font.
        Public Property MyFont As Font
            Get
                Return _myFont
            End Get
            Set(ByVal value As Font)
                _myFont = value
                If value IsNot Nothing Then MyBase.Font = value
            End Set
        End Property

        Public Overrides Property Font As Font
            Get
                Return MyBase.Font
            End Get
            Set(ByVal value As Font)
                cue.Font = value
                If _myFont Is Nothing Then MyBase.Font = value
            End Set
        End Property

        ' UPPERCASE and lowercase act while typing, SentenceCase and ProperCase when the box is left.
        Public Property TextFormat As mTextFormat
            Get
                Return _format
            End Get
            Set(ByVal value As mTextFormat)
                _format = value
                CharacterCasing = If(value = mTextFormat.UPPERCASE, CharacterCasing.Upper, If(value = mTextFormat.lowercase, CharacterCasing.Lower, CharacterCasing.Normal))
            End Set
        End Property

        Private ReadOnly Property IsNumber As Boolean
            Get
                Return Array.IndexOf(NumberTypes, Datatype) >= 0
            End Get
        End Property

        Private Sub ShowCue()
            cue.Visible = Not String.IsNullOrEmpty(_inline) AndAlso Text = "" AndAlso Not Focused
        End Sub

        ' Whether s is a number this box may hold (a partial one, like "-" or "12.", while typing).
        Private Function Allowed(ByVal s As String, ByVal typing As Boolean) As Boolean
            Dim pattern As String = "^" & If(IsNegativeAllowed, "-?", "") & "\d*(\.\d" & If(DecimalPlaces > 0, "{0," & DecimalPlaces & "}", "*") & ")?$"
            If Not System.Text.RegularExpressions.Regex.IsMatch(s, pattern) Then Return False
            Dim v As Double = Val(s)
            If MaxValue <> 0 AndAlso v > MaxValue Then Return False
            If MinValue <> 0 AndAlso v < MinValue AndAlso Not (typing AndAlso MinValue > 0) Then Return False
            Return True
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled Then Exit Sub
            If e.KeyChar = ControlChars.Cr AndAlso Multiline AndAlso MaxLines > 0 AndAlso Lines.Length >= MaxLines Then e.Handled = True
            If Not IsNumber OrElse Char.IsControl(e.KeyChar) Then Exit Sub
            Dim s As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
            e.Handled = Not Allowed(s, True)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not Multiline Then EnterNext(Me, e, SuppressNavigation)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            ShowCue()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            look.Enter(Me)
            cue.Visible = False
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If PasswordChar = ControlChars.NullChar AndAlso Text <> "" Then
                If _format = mTextFormat.ProperCase Then Text = StrConv(Text, VbStrConv.ProperCase)
                If _format = mTextFormat.SentenceCase Then Text = Text.Substring(0, 1).ToUpper & Text.Substring(1)
            End If
            If IsNumber AndAlso Text <> "" AndAlso Not Allowed(Text, False) Then
                If MaxValue <> 0 AndAlso Val(Text) > MaxValue Then Text = CStr(MaxValue)
                If MinValue <> 0 AndAlso Val(Text) < MinValue Then Text = CStr(MinValue)
            End If
            look.Leave(Me)
            MyBase.OnLeave(e)
            ShowCue()
        End Sub
    End Class
End Namespace
