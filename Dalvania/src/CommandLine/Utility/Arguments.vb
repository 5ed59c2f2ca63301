Imports System.Collections.Specialized
Imports System.Text.RegularExpressions

Namespace CommandLine.Utility
    Public Class Arguments
        Inherits StringDictionary

        ' Variables
        Private lastName As String = Nothing
        Private trimChars As Char() = New Char() {ControlChars.Quote, "'"c}
        ''' <summary>
        ''' The pattern matches a leading /, - or --, a word name, an optional : or = and an
        ''' optional value, so /out:x, -out=x and --out all match.
        ''' </summary>
        Public nameValueRegex As Regex = New Regex("^([/-]|--){1}(?<name>\w+)([:=])?(?<value>.+)?$", RegexOptions.Compiled)

        Public Sub New(ByVal args As String())
            For Each arg As String In args
                Dim m As Match = nameValueRegex.Match(arg)

                ' A matching argument records its name. A following argument that does not match
                ' overwrites that name's value, so for -out "a b" the key out first gets an empty
                ' string and then a b, with the quotes trimmed.
                If m.Success Then
                    lastName = m.Groups("name").Value
                    Me(lastName) = m.Groups("value").Value.Trim(trimChars)
                Else
                    ' if we are processing a filename, it won't match the regex
                    If lastName IsNot Nothing Then Me(lastName) = arg.Trim(trimChars)
                End If


            Next arg
        End Sub 'New 

    End Class 'Arguments 
End Namespace
'CLASS: Arguments 
