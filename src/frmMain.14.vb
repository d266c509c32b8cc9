' Turns twenty integer flags into a text list of the positions set to exactly 1, wrapped in
' parentheses. returnPositions gathers the twenty arguments into a list in argument order and
' hands it to returnCompletePtable, which builds the string. That method returns an empty string
' when no flag is 1. Otherwise it returns the parenthesised list with a fixed prefix in front.
Imports System.Data.SqlClient
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the positional contract that returnCompletePtable depends on. Argument Pn becomes
    ''' list index n-1, and that index is later printed as the label "Pn".
    ''' </summary>
    Public Function returnPositions(ByVal P1 As Integer, ByVal P2 As Integer, ByVal P3 As Integer, ByVal P4 As Integer, ByVal P5 As Integer, ByVal P6 As Integer, ByVal P7 As Integer, ByVal P8 As Integer, ByVal P9 As Integer, ByVal P10 As Integer, ByVal P11 As Integer, ByVal P12 As Integer, ByVal P13 As Integer, ByVal P14 As Integer, ByVal P15 As Integer, ByVal P16 As Integer, ByVal P17 As Integer, ByVal P18 As Integer, ByVal P19 As Integer, ByVal P20 As Integer)
        Dim finalPtable As String = ""
        Dim allPs As New List(Of Integer)

        ' The Add calls must stay in this order, P1 through P20. Reordering them would attach the
        ' wrong labels to the flags.
        allPs.Add(P1)
        allPs.Add(P2)
        allPs.Add(P3)
        allPs.Add(P4)
        allPs.Add(P5)
        allPs.Add(P6)
        allPs.Add(P7)
        allPs.Add(P8)
        allPs.Add(P9)
        allPs.Add(P10)
        allPs.Add(P11)
        allPs.Add(P12)
        allPs.Add(P13)
        allPs.Add(P14)
        allPs.Add(P15)
        allPs.Add(P16)
        allPs.Add(P17)
        allPs.Add(P18)
        allPs.Add(P19)
        allPs.Add(P20)

        finalPtable = returnCompletePtable(allPs)
        Return finalPtable
    End Function
    ''' <summary>
    ''' Reads indexes 0 through 19 of allPs and ignores any later elements. A list with fewer than
    ''' 20 elements makes the List indexer throw ArgumentOutOfRangeException. Only the value 1
    ''' counts as selected, so 0, 2 or -1 all leave a position out. Labels always appear in
    ''' ascending order, whatever order the flags were set in.
    ''' </summary>
    Public Function returnCompletePtable(ByVal allPs As List(Of Integer)) As String
        Dim returnValue As String = ""

        ' Works as a first-item flag. It stays 0 until a label is written, so the first label gets
        ' no separator and every later one is preceded by " - ".
        Dim counter As Integer = 0

        returnValue += "("
        ' Worked example with only P2 and P5 equal to 1. The P2 branch writes "P2" and sets
        ' counter to 1. The P5 branch then appends " - P5", giving "(P2 - P5)" once the closing
        ' parenthesis is added.
        If allPs(0) = 1 Then
            If counter = 0 Then
                returnValue += "P1"
                counter = 1
            Else
                returnValue += " - P1"
            End If
        End If
        If allPs(1) = 1 Then
            If counter = 0 Then
                returnValue += "P2"
                counter = 1
            Else
                returnValue += " - P2"
            End If
        End If
        If allPs(2) = 1 Then
            If counter = 0 Then
                returnValue += "P3"
                counter = 1
            Else
                returnValue += " - P3"
            End If
        End If
        If allPs(3) = 1 Then
            If counter = 0 Then
                returnValue += "P4"
                counter = 1
            Else
                returnValue += " - P4"
            End If
        End If
        If allPs(4) = 1 Then
            If counter = 0 Then
                returnValue += "P5"
                counter = 1
            Else
                returnValue += " - P5"
            End If
        End If
        If allPs(5) = 1 Then
            If counter = 0 Then
                returnValue += "P6"
                counter = 1
            Else
                returnValue += " - P6"
            End If
        End If
        If allPs(6) = 1 Then
            If counter = 0 Then
                returnValue += "P7"
                counter = 1
            Else
                returnValue += " - P7"
            End If
        End If
        If allPs(7) = 1 Then
            If counter = 0 Then
                returnValue += "P8"
                counter = 1
            Else
                returnValue += " - P8"
            End If
        End If
        If allPs(8) = 1 Then
            If counter = 0 Then
                returnValue += "P9"
                counter = 1
            Else
                returnValue += " - P9"
            End If
        End If
        If allPs(9) = 1 Then
            If counter = 0 Then
                returnValue += "P10"
                counter = 1
            Else
                returnValue += " - P10"
            End If
        End If
        If allPs(10) = 1 Then
            If counter = 0 Then
                returnValue += "P11"
                counter = 1
            Else
                returnValue += " - P11"
            End If
        End If
        If allPs(11) = 1 Then
            If counter = 0 Then
                returnValue += "P12"
                counter = 1
            Else
                returnValue += " - P12"
            End If
        End If
        If allPs(12) = 1 Then
            If counter = 0 Then
                returnValue += "P13"
                counter = 1
            Else
                returnValue += " - P13"
            End If
        End If
        If allPs(13) = 1 Then
            If counter = 0 Then
                returnValue += "P14"
                counter = 1
            Else
                returnValue += " - P14"
            End If
        End If
        If allPs(14) = 1 Then
            If counter = 0 Then
                returnValue += "P15"
                counter = 1
            Else
                returnValue += " - P15"
            End If
        End If
        If allPs(15) = 1 Then
            If counter = 0 Then
                returnValue += "P16"
                counter = 1
            Else
                returnValue += " - P16"
            End If
        End If
        If allPs(16) = 1 Then
            If counter = 0 Then
                returnValue += "P17"
                counter = 1
            Else
                returnValue += " - P17"
            End If
        End If
        If allPs(17) = 1 Then
            If counter = 0 Then
                returnValue += "P18"
                counter = 1
            Else
                returnValue += " - P18"
            End If
        End If
        If allPs(18) = 1 Then
            If counter = 0 Then
                returnValue += "P19"
                counter = 1
            Else
                returnValue += " - P19"
            End If
        End If
        ' This is the last of the twenty checks, so index 19 is the highest position ever read.
        If allPs(19) = 1 Then
            If counter = 0 Then
                returnValue += "P20"
                counter = 1
            Else
                returnValue += " - P20"
            End If
        End If
        returnValue += ")"

        ' When no flag is 1, only the two parentheses were written. That case collapses to an
        ' empty string, so callers get "" rather than "()".
        If returnValue = "()" Then
            returnValue = ""
        Else
            ' Visual Basic does not process backslash escapes. The prefix therefore holds the four
            ' characters backslash, r, backslash, n followed by six spaces, and contains no actual
            ' line break.
            returnValue = "\r\n      " + returnValue
        End If

        Return returnValue
    End Function

End Class
