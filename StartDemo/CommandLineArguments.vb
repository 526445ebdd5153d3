' Splits a command-line string into arguments on spaces, keeping quoted text, quotes included, as
' one argument. The constructor does all the parsing in one scan that alternates between seeking
' the next space and seeking a closing quote, and it stores the results in input order in an
' ArrayList. The indexed properties and ReturnArguments read that list until Dispose drops it.
Imports System.Collections

Public Class CommandLineArguments
    Implements IDisposable

#Region "Declaration"

    Public Const SeparatorConstant As String = " "
    Public Const DoubleQuote As String = """"

    Private bDisposed As Boolean = False
    Private oArguments As New ArrayList

#End Region

#Region "New"

    ''' <summary>
    ''' For a "b c" d the list becomes a, "b c" and d, while "b"c gives "b" and c, because text
    ''' after a closing quote starts a new argument. An unclosed quote throws, and empty or
    ''' all-space input gives zero arguments.
    ''' </summary>
    Public Sub New(ByVal CommandLineArgs As String)
        ' Declare.
        Dim bSeparator As Boolean
        Dim intSeparatorIndex, intDoubleIndex, intStart As Integer
        Dim strValue As String
        Dim strDoubleChr As String = String.Empty

        ' Set start values.
        intStart = 0
        bSeparator = True

        ' Trim arguments.
        CommandLineArgs = CommandLineArgs.Trim()

        ' Parse parameters.
        intSeparatorIndex = CommandLineArgs.IndexOf(SeparatorConstant, intStart)
        intDoubleIndex = CommandLineArgs.IndexOf(DoubleQuote, intStart)

        ' The second test starts the loop when the only delimiter is a quote at index 0, as in "",
        ' where no space index is above 0.
        Do While intSeparatorIndex > 0 Or (bSeparator And intDoubleIndex >= 0)
            ' True - read value of parameter.
            ' False - read separator.
            If bSeparator Then
                If (intDoubleIndex < intSeparatorIndex Or intSeparatorIndex < 0) And intDoubleIndex >= 0 Then
                    intSeparatorIndex = intDoubleIndex


                    bSeparator = Not bSeparator
                    strDoubleChr = DoubleQuote
                End If
            Else
                bSeparator = Not bSeparator
            End If

            ' Get value.
            strValue = CommandLineArgs.Substring(intStart, intSeparatorIndex - intStart)
            ' Skips empty pieces left by doubled spaces or by the text before an opening quote,
            ' but keeps a closed empty pair "" as an argument of two quote characters.
            If strValue <> String.Empty Or (strDoubleChr = DoubleQuote And bSeparator) Then
                ' Add value.
                oArguments.Add(strDoubleChr + strValue + strDoubleChr)

                strDoubleChr = String.Empty
            End If

            ' Set start index.
            intStart = intSeparatorIndex + 1

            If bSeparator Then
                ' Find separator.
                intSeparatorIndex = CommandLineArgs.IndexOf(SeparatorConstant, intStart)
                intDoubleIndex = CommandLineArgs.IndexOf(DoubleQuote, intStart)
            Else
                intSeparatorIndex = CommandLineArgs.IndexOf(DoubleQuote, intStart)
            End If
        Loop

        If intStart < CommandLineArgs.Length And bSeparator Then
            ' Get value.
            strValue = CommandLineArgs.Substring(intStart)

            ' Add value.
            oArguments.Add(strDoubleChr + strValue + strDoubleChr)
        Else
            If Not bSeparator Then
                Throw New Exception("Invalid command line arguments!")
            End If
        End If
    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property ArgumentsCount() As Integer
        Get
            Return oArguments.Count
        End Get
    End Property

    Default Public ReadOnly Property Argument(ByVal Index As Integer) As String
        Get
            Return CStr(oArguments(Index))
        End Get
    End Property

    ''' <summary>
    ''' Joins indexes StartIndex to EndIndex inclusive and puts a space after each one. For a, "b
    ''' c", d the range 1 to 2 gives "b c" d plus a trailing space. A StartIndex above EndIndex
    ''' returns an empty string.
    ''' </summary>
    Public Function ReturnArguments(ByVal StartIndex As Integer, ByVal EndIndex As Integer) As String
        Dim strParameters As String = String.Empty
        Dim intIndex As Integer

        ' Return arguments.
        For intIndex = StartIndex To EndIndex
            strParameters = strParameters & oArguments(intIndex) & SeparatorConstant
        Next

        Return strParameters
    End Function

#End Region

#Region "Dispose"

    Public Sub Dispose() Implements IDisposable.Dispose
        ClearMemory()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Clears the list only once but sets it to Nothing on every call, so Dispose can be repeated,
    ''' while any property read after it fails.
    ''' </summary>
    Private Sub ClearMemory()
        If Not bDisposed Then
            oArguments.Clear()
        End If
        bDisposed = True

        oArguments = Nothing
    End Sub

#End Region

End Class
