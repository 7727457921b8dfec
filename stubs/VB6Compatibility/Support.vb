' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which the
' machines here do not have (Mono ships none). Only what the parts call: Format with VB6's meaning of
' its formats, SetItemString, FontChangeBold, and the control arrays in ControlArrays.vb.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' Formats a value as VB6's Format did. A format of "@" placeholders (with "!", filled from the
        ''' left) pads a string; in a date or time format "h"/"hh" is the hour of a 24-hour clock unless
        ''' the format has an AM/PM part; number formats are those of Strings.Format.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If Style.Contains("@") Then
                Dim lintWidth As Integer = Style.Length - Style.Replace("@", "").Length
                Dim lstrText As String = CStr(Expression)
                If Style.StartsWith("!") Then
                    Return lstrText.PadRight(lintWidth)
                End If
                Return lstrText.PadLeft(lintWidth)
            End If
            If TypeOf Expression Is Date AndAlso Not Style.ToUpper().Contains("AM/PM") _
                    AndAlso Not Style.ToUpper().Contains("A/P") Then
                Style = Style.Replace("h", "H")
            End If
            Return Strings.Format(Expression, Style)
        End Function

        ''' <summary>
        ''' Replaces the text of one item of a list box, keeping its place in the list.
        ''' </summary>
        Public Sub SetItemString(ByVal lst As ListBox, ByVal Index As Integer, ByVal Item As String)
            lst.Items(Index) = Item
        End Sub

        ''' <summary>
        ''' The same font with bold set or cleared.
        ''' </summary>
        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            If Bold Then
                Return New Font(CurrentFont, CurrentFont.Style Or FontStyle.Bold)
            End If
            Return New Font(CurrentFont, CurrentFont.Style And Not FontStyle.Bold)
        End Function

    End Module

End Namespace
