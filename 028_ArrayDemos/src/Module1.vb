''' <summary>
''' Shows .NET arrays in message boxes: a two-element Integer array is filled, its types are shown
''' and its values listed, while TwoDArrayDemo fills a 3-by-2 Single array, widens it with ReDim
''' Preserve, adds a column and prints it via DisplayTwoDArray after each step.
''' </summary>
Module Module1
    Public Sub main()
        OneDArrayDemo()

    End Sub

    Public Sub OneDArrayDemo()

        ' The bound is the highest index, so this array holds two elements, 0 and 1.
        Dim ary_int( 1) As Integer
  Dim i As Integer
   Dim nm As String
        ary_int(0) = 9
        ary_int(1) = 99

        MsgBox(ary_int.GetType.ToString)
        MsgBox(ary_int(1).GetType.ToString)

        For i = 0 To ary_int.GetUpperBound(0)
            nm = nm & (ary_int(i).ToString & "" & vbCr)
        Next


        MsgBox(nm)

    End Sub

    Public Sub TwoDArrayDemo()

        Dim ary_sng(,) As Single       'a two-dimensional array with 3 rows and 2 columns.
        Dim i As Integer              'used like an array index (first dimension)

        ' Upper bounds 2 and 1 give 3 rows by 2 columns.
        ary_sng = New Single(2, 1) {}
        ary_sng(0, 0) = 1.1
        ary_sng(0, 1) = 2.2
        ary_sng(1, 0) = 3.3
        ary_sng(1, 1) = 4.4
        ary_sng(2, 0) = 5.5
        ary_sng(2, 1) = 6.6

        DisplayTwoDArray(ary_sng)
        MsgBox(ary_sng.GetLength(0).ToString & ", " & ary_sng.GetLength(1).ToString)

        ' Preserve may change only the last dimension; columns grow from 2 to 3, old values stay
        ' and the new column starts at 0.
        ReDim Preserve ary_sng(2, 2)

        MsgBox(ary_sng.GetLength(0).ToString & ", " & ary_sng.GetLength(1).ToString)
        DisplayTwoDArray(ary_sng)


        For i = 0 To ary_sng.GetUpperBound(0)
            ' Row 0 gets 10 + 1/100 = 10.01, row 2 gets 10.03.
            ary_sng(i, 2) = 10 + (i + 1) / 100
        Next

        DisplayTwoDArray(ary_sng)

    End Sub

    Public Sub DisplayTwoDArray(ByVal ary_sng As System.Array)
        Dim i, j As Integer              'used like array indices (dimensions)
        Dim str_reportstring As String

        For i = 0 To ary_sng.GetUpperBound(0)
            For j = 0 To ary_sng.GetUpperBound(1)
                str_reportstring = str_reportstring & "Column(" & j.ToString & "): " & ary_sng(i, j) & ", "
            Next
            ' Cuts the trailing ", " left by the last column of this row before ending the row.
            str_reportstring = Mid(str_reportstring, 1, str_reportstring.Length - 2) & vbCr
        Next

        MsgBox(str_reportstring)
    End Sub

End Module
