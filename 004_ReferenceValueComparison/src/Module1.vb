Module Module1

    Sub main()
        ' MsgBox is modal, so the structure result appears only after the class box closes.
        democlass()
        demostructure()
    End Sub

    Public Sub democlass()
        Dim c1 As New NameClass("Alex", "Morland")

        ' copy class variable c1 into class variable c2
        Dim c2 As NameClass = c1

        ' change data in c1
        c1.p1 = "Jordan"
        ' print data in both c1 and c2
        Dim msg As String = "a.p1 = " & c1.p1 & "; b.p1 = " & c2.p1

        MsgBox(msg, vbOKOnly + vbInformation, "From democlass")
    End Sub
    Public Sub demostructure()
        Dim c1 As New NameStructure("Alex", "Morland")

        ' copy structure variable c1 into structure variable c2
        Dim c2 As NameStructure = c1

        ' change data in c1
        c1.p1 = "Jordan"
        ' print data in both c1 and c2
        Dim msg As String = "a.p1 = " & c1.p1 & "; b.p1 = " & c2.p1

        MsgBox(msg, vbOKOnly + vbInformation, "From demostructure")
    End Sub
    ''' <summary>
    ''' Value type: assigning a NameStructure copies both fields, so demostructure shows c2 still
    ''' holding "Alex".
    ''' </summary>
    Public Structure NameStructure
        Public Sub New(ByVal Fname As String, ByVal Lname As String)
            p1 = Fname
            p2 = Lname
        End Sub

        Public p1, p2 As String
    End Structure
    ''' <summary>
    ''' Reference type: assigning a NameClass shares one object, so democlass shows "Jordan" for
    ''' both.
    ''' </summary>
    Public Class NameClass
        Public Sub New(ByVal Fname As String, ByVal Lname As String)
            p1 = Fname
            p2 = Lname
        End Sub
        Public p1, p2 As String

    End Class
End Module
