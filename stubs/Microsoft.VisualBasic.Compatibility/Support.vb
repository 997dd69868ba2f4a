' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here: list entries with item data, modal forms, twips and font helpers.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>An entry of a list or combo box: the text shown and a number kept with it.</summary>
    Public Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal itemString As String, ByVal itemData As Integer)
            Me.ItemString = itemString
            Me.ItemData = itemData
        End Sub

        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

    <HideModuleName()>
    Public Module Support
        Private mTwipsPerPixelX As Single
        Private mTwipsPerPixelY As Single

        Public Function GetItemData(ByVal list As ComboBox, ByVal index As Integer) As Integer
            Return CType(list.Items(index), ListBoxItem).ItemData
        End Function

        ''' <summary>Shows the form modally (1) or modeless (0), with its owner.</summary>
        Public Sub ShowForm(ByVal form As Form, Optional ByVal modal As Integer = 0, Optional ByVal owner As Form = Nothing)
            If modal = 1 Then
                form.ShowDialog(owner)
            Else
                form.Show(owner)
            End If
        End Sub

        Private Sub ReadScreenDpi()
            If mTwipsPerPixelX <> 0 Then Return
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    mTwipsPerPixelX = 1440.0F / g.DpiX
                    mTwipsPerPixelY = 1440.0F / g.DpiY
                End Using
            Catch
                mTwipsPerPixelX = 15
                mTwipsPerPixelY = 15
            End Try
        End Sub

        Public Function TwipsPerPixelX() As Single
            ReadScreenDpi()
            Return mTwipsPerPixelX
        End Function

        Public Function TwipsPerPixelY() As Single
            ReadScreenDpi()
            Return mTwipsPerPixelY
        End Function

        Public Function TwipsToPixelsX(ByVal twips As Double) As Double
            Return twips / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal twips As Double) As Double
            Return twips / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal pixels As Double) As Double
            Return pixels * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal pixels As Double) As Double
            Return pixels * TwipsPerPixelY()
        End Function

        Public Function FontChangeName(ByVal font As Font, ByVal name As String) As Font
            Return New Font(name, font.Size, font.Style, font.Unit, font.GdiCharSet)
        End Function

        Public Function FontChangeSize(ByVal font As Font, ByVal size As Single) As Font
            Return New Font(font.FontFamily, size, font.Style, font.Unit, font.GdiCharSet)
        End Function

        Private Function FontChangeStyle(ByVal font As Font, ByVal style As FontStyle, ByVal value As Boolean) As Font
            If value Then Return New Font(font, font.Style Or style)
            Return New Font(font, font.Style And Not style)
        End Function

        Public Function FontChangeBold(ByVal font As Font, ByVal bold As Boolean) As Font
            Return FontChangeStyle(font, FontStyle.Bold, bold)
        End Function

        Public Function FontChangeItalic(ByVal font As Font, ByVal italic As Boolean) As Font
            Return FontChangeStyle(font, FontStyle.Italic, italic)
        End Function

        Public Function FontChangeUnderline(ByVal font As Font, ByVal underline As Boolean) As Font
            Return FontChangeStyle(font, FontStyle.Underline, underline)
        End Function

        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            ' This passes only the expression and style to Strings.Format. The library's Format
            ' also takes first-day-of-week and first-week-of-year arguments, which this stub does
            ' not accept.
            Return Strings.Format(expression, style)
        End Function
    End Module
End Namespace
