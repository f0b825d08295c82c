' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library, not on this machine).
' Only the members HarmCalc calls, written from its callers.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    <HideModuleName()> _
    Public Module Support

        ''' <summary>VB6's Format: number patterns as .NET reads them; dates with VB6's date tokens.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is Date Then
                Return FormatDate(CDate(Expression), Style)
            End If
            Return Strings.Format(Expression, Style)
        End Function

        ' VB6's date tokens: "m" is the month unless it follows an hour, "n" the minute, "a/p" the am/pm letter.
        Private Function FormatDate(ByVal Value As Date, ByVal Style As String) As String
            Dim Result As New System.Text.StringBuilder
            Dim Twelve As Boolean = Style.IndexOf("/p", StringComparison.OrdinalIgnoreCase) >= 0
            Dim AfterHour As Boolean = False
            Dim i As Integer = 0
            Do While i < Style.Length
                Dim c As Char = Char.ToLower(Style(i))
                Dim n As Integer = 1
                Do While i + n < Style.Length AndAlso Char.ToLower(Style(i + n)) = c
                    n += 1
                Loop
                Dim Rest As String = Style.Substring(i)
                If Rest.StartsWith("am/pm", StringComparison.OrdinalIgnoreCase) Or Rest.StartsWith("a/p", StringComparison.OrdinalIgnoreCase) Then
                    Dim Mark As String = If(Value.Hour < 12, Rest.Substring(0, 1), Rest.Substring(Rest.IndexOf("/") + 1, 1))
                    If Rest.StartsWith("am/pm", StringComparison.OrdinalIgnoreCase) Then Mark = If(Value.Hour < 12, Rest.Substring(0, 2), Rest.Substring(3, 2))
                    Result.Append(Mark)
                    i += If(Rest.StartsWith("a/p", StringComparison.OrdinalIgnoreCase), 3, 5)
                    Continue Do
                End If
                Dim Pattern As String
                Select Case c
                    Case "m"c
                        Pattern = New String(If(AfterHour And n <= 2, "m"c, "M"c), n)
                    Case "n"c
                        Pattern = New String("m"c, n)
                    Case "h"c
                        Pattern = New String(If(Twelve, "h"c, "H"c), n)
                    Case "d"c, "y"c, "s"c
                        Pattern = New String(c, n)
                    Case Else
                        Pattern = Nothing
                        Result.Append(Style(i), n)
                End Select
                If Pattern IsNot Nothing Then Result.Append(Value.ToString(If(n = 1, "%" & Pattern, Pattern)))
                If c = "h"c Then AfterHour = True Else If Char.IsLetter(c) Then AfterHour = False
                i += n
            Loop
            Return Result.ToString
        End Function

        ''' <summary>The text of a list's item.</summary>
        Public Function GetItemString(ByVal List As ComboBox, ByVal Index As Integer) As String
            Return List.GetItemText(List.Items(Index))
        End Function

        Public Function GetItemString(ByVal List As ListBox, ByVal Index As Integer) As String
            Return List.GetItemText(List.Items(Index))
        End Function

        ''' <summary>The program's folder (VB6's App.Path).</summary>
        Public Function GetPath() As String
            Return Application.StartupPath
        End Function

        Private Function Dpi(ByVal Vertical As Boolean) As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return If(Vertical, g.DpiY, g.DpiX)
            End Using
        End Function

        ' 1440 twips an inch: 15 twips a pixel at 96 DPI.
        Public Function TwipsToPixelsX(ByVal X As Double) As Single
            Return CSng(X * Dpi(False) / 1440)
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Single
            Return CSng(Y * Dpi(True) / 1440)
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Single
            Return CSng(X * 1440 / Dpi(False))
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Single
            Return CSng(Y * 1440 / Dpi(True))
        End Function

        ''' <summary>The arguments separated by tabs.</summary>
        Public Function TabLayout(ByVal ParamArray Args() As Object) As String
            Return String.Join(vbTab, Args)
        End Function
    End Module

    ''' <summary>A string that always holds exactly its length: shorter values are padded with spaces, longer ones cut.</summary>
    Public Class FixedLengthString
        Private m_Length As Integer
        Private m_Value As String

        Public Sub New(ByVal Length As Integer)
            m_Length = Length
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal NewValue As String)
                m_Value = If(NewValue, "").PadRight(m_Length).Substring(0, m_Length)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return m_Value
        End Function
    End Class

    ''' <summary>A VB6 control array: items registered with SetIndex, found again by GetIndex.</summary>
    Public Class ControlArrayBase(Of T As Class)
        Inherits Component
        Implements ISupportInitialize

        Protected Indices As New Dictionary(Of T, Short)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Overridable Sub SetIndex(ByVal Item As T, ByVal Index As Short)
            Indices(Item) = Index
        End Sub

        Public Function GetIndex(ByVal Item As T) As Short
            Return Indices(Item)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArrayBase(Of Label)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>Raises Click and Popup for every registered menu item, with the item as sender.</summary>
    Public Class MenuItemArray
        Inherits ControlArrayBase(Of MenuItem)

        Public Event Click As EventHandler
        Public Event Popup As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Overrides Sub SetIndex(ByVal Item As MenuItem, ByVal Index As Short)
            If Not Indices.ContainsKey(Item) Then
                ' The registered item is the sender, also when the click comes from a copy of it in a merged MDI menu.
                AddHandler Item.Click, Sub(sender, e) RaiseEvent Click(Item, e)
                AddHandler Item.Popup, Sub(sender, e) RaiseEvent Popup(Item, e)
            End If
            MyBase.SetIndex(Item, Index)
        End Sub
    End Class

End Namespace
