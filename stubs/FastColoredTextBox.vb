' Stand-in for the FastColoredTextBox library (namespace FastColoredTextBoxNS), which no package
' registry serves. It offers only the members this project uses: a plain multi-line text editor
' that keeps the settings the designers give it, without syntax colouring.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace FastColoredTextBoxNS

    Public Enum Language
        Custom
        CSharp
        VB
        HTML
        XML
        SQL
        PHP
        JS
        Lua
        JSON
    End Enum

    Public Enum BracketsHighlightStrategy
        Strategy1
        Strategy2
    End Enum

    ''' <summary>
    ''' Colours of the folding markers. Serializable because the form .resx files store one.
    ''' </summary>
    <Serializable>
    Public Class ServiceColors
        Public Property CollapseMarkerForeColor As Color = Color.Silver
        Public Property CollapseMarkerBackColor As Color = Color.White
        Public Property CollapseMarkerBorderColor As Color = Color.Silver
        Public Property ExpandMarkerForeColor As Color = Color.Red
        Public Property ExpandMarkerBackColor As Color = Color.White
        Public Property ExpandMarkerBorderColor As Color = Color.Silver

        Public Sub New()
        End Sub
    End Class

    Public Class TextStyle
        Public Property ForeBrush As Brush
        Public Property BackgroundBrush As Brush
        Public Property FontStyle As FontStyle

        Public Sub New(foreBrush As Brush, backgroundBrush As Brush, fontStyle As FontStyle)
            Me.ForeBrush = foreBrush
            Me.BackgroundBrush = backgroundBrush
            Me.FontStyle = fontStyle
        End Sub
    End Class

    ''' <summary>
    ''' Code editor: a docked multi-line TextBox. Text (once shown), WordWrap and ReadOnly are those of the inner box;
    ''' the other settings are kept as they are given.
    ''' </summary>
    Public Class FastColoredTextBox
        Inherits UserControl
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private ReadOnly Box As New TextBox With {
            .Multiline = True,
            .AcceptsReturn = True,
            .AcceptsTab = True,
            .MaxLength = Integer.MaxValue,
            .ScrollBars = ScrollBars.Both,
            .WordWrap = False,
            .BorderStyle = BorderStyle.None,
            .HideSelection = False,
            .Dock = DockStyle.Fill
        }

        ''' <summary>
        ''' The text, kept apart from the inner box until the control is shown: a box that is never shown
        ''' (the program's shared indenter) then works on plain strings, from any thread.
        ''' </summary>
        Private CurrentText As String = ""

        Public Sub New()
            Controls.Add(Box)
            AddHandler Box.TextChanged, Sub(s, e)
                                            CurrentText = Box.Text
                                            OnTextChanged(e)
                                        End Sub
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If Box.Text <> CurrentText Then Box.Text = CurrentText
        End Sub

        ''' <summary>
        ''' These settings are only stored and the inner TextBox uses none of them, unlike
        ''' FastColoredTextBox, where Language, Zoom, ShowLineNumbers and the colour settings change
        ''' how the text is drawn.
        ''' </summary>
        Public Property AllowSeveralTextStyleDrawing As Boolean
        Public Property AutoCompleteBrackets As Boolean
        Public Property AutoCompleteBracketsList As Char() = {"("c, ")"c, "{"c, "}"c, "["c, "]"c, """"c, """"c, "'"c, "'"c}
        Public Property AutoIndentCharsPatterns As String = ""
        Public Property BackBrush As Brush
        Public Property BracketsHighlightStrategy As BracketsHighlightStrategy = BracketsHighlightStrategy.Strategy1
        Public Property CharHeight As Integer = 14
        Public Property CharWidth As Integer = 8
        Public Property CommentPrefix As String = "//"
        Public Property DescriptionFile As String = ""
        Public Property DisabledColor As Color = Color.FromArgb(100, 180, 180, 180)
        Public Property IsReplaceMode As Boolean
        Public Property Language As Language = Language.Custom
        Public Property LeftBracket As Char
        Public Property RightBracket As Char
        Public Property LeftBracket2 As Char
        Public Property RightBracket2 As Char
        Public Property Paddings As Padding
        Public Property SelectionColor As Color = Color.Blue
        Public Property ServiceColors As ServiceColors = New ServiceColors()
        Public Property ShowFoldingLines As Boolean
        Public Property ShowLineNumbers As Boolean = True
        Public Property TextAreaBorderColor As Color = Color.Black
        Public Property Zoom As Integer = 100
        Public Property AutoIndent As Boolean = True
        Public Property AutoIndentExistingLines As Boolean = True

        <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Overrides Property Text As String
            Get
                Return CurrentText
            End Get
            Set(value As String)
                If IsHandleCreated Then
                    Box.Text = value
                Else
                    CurrentText = value
                    OnTextChanged(EventArgs.Empty)
                End If
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return Box.WordWrap
            End Get
            Set(value As Boolean)
                Box.WordWrap = value
                Box.ScrollBars = If(value, ScrollBars.Vertical, ScrollBars.Both)
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Box.ReadOnly
            End Get
            Set(value As Boolean)
                Box.ReadOnly = value
            End Set
        End Property

        Public Sub SelectAll()
            ' Before the control has a handle this does nothing, unlike FastColoredTextBox, which
            ' selects the whole text either way.
            If IsHandleCreated Then Box.SelectAll()
        End Sub

        Public Sub AppendText(text As String)
            Me.Text &= text
        End Sub

        Private Shared ReadOnly VoidTags As String() = {"area", "base", "br", "col", "embed", "hr", "img", "input", "link", "meta", "param", "source", "track", "wbr"}

        ''' <summary>
        ''' Re-indents every line by tag depth (four spaces a level): an opening tag that is not closed,
        ''' self-closed or void opens a level, a closing tag ends one.
        ''' </summary>
        Public Sub DoAutoIndent()
            ' Indents by HTML tag depth only and ignores Language and AutoIndentCharsPatterns,
            ' unlike FastColoredTextBox, whose auto-indent follows the rules of the chosen
            ' language. Lines are joined again with CR LF.
            Dim lines = Regex.Split(Text, "\r?\n")
            Dim depth = 0
            Dim sb As New System.Text.StringBuilder()
            For i = 0 To lines.Length - 1
                Dim line = lines(i).TrimStart()
                Dim opens = 0, closes = 0
                For Each m As Match In Regex.Matches(line, "<(/?)([A-Za-z][\w:-]*)(?=[\s/>]|$)[^<>]*?(/?)>|<([A-Za-z][\w:-]*)(?=\s|$)")
                    If m.Groups(1).Value = "/" Then
                        closes += 1
                    ElseIf m.Groups(3).Value <> "/" AndAlso Array.IndexOf(VoidTags, If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(4).Value).ToLower()) < 0 Then
                        opens += 1
                    End If
                Next
                Dim leadingCloses = Regex.Matches(Regex.Match(line, "^(</[A-Za-z][\w:-]*\s*>\s*)*").Value, "</").Count
                Dim level = Math.Max(0, depth - leadingCloses)
                If line.Length > 0 Then sb.Append(New String(" "c, level * 4))
                sb.Append(line)
                If i < lines.Length - 1 Then sb.Append(vbCrLf)
                depth = Math.Max(0, depth + opens - closes)
            Next
            Text = sb.ToString()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Box.Font = Font
        End Sub
    End Class

End Namespace
