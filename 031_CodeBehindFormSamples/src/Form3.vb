Option Explicit

Imports System.ComponentModel
Imports System.IO

Public Class Form3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private bolDisableClose As Boolean = True
    ''' <summary>
    ''' This is declared without a type. With no saved file it stays Nothing, which compares unequal
    ''' to True, so the first run hides the control box.
    ''' </summary>
    Private bolShowControlBox

    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form3())

    End Sub 'Main

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objBinaryReader As BinaryReader
        Dim objFileStream As FileStream

        Button1.Text = "My Close"

        'Get saved value here, but only if the value was saved;
        'otherwise opening the file would abort.
        Dim strFile As String = "..\SavedbolShowControlBox.scb"
        If File.Exists(strFile) Then
            objFileStream = New FileStream(strFile, FileMode.Open, FileAccess.Read)
            objBinaryReader = New BinaryReader(objFileStream)
            bolShowControlBox = objBinaryReader.ReadBoolean
            objBinaryReader.Close()
            objFileStream.Close()
        End If

        If bolShowControlBox = True Then
            Me.ControlBox = True
        Else
            Me.ControlBox = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This must be cleared before Close, or Closing would cancel this close too.
        bolDisableClose = False
        Me.Close()
    End Sub 'Button1_Click

    Private Sub Form3_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim bolIgnoredExitRequest As Boolean = True

        ' This runs on every close attempt, including cancelled ones, so each refused close flips
        ' the saved setting for the next run.
        ToggleControlBox()
        If bolDisableClose = bolIgnoredExitRequest Then
            e.Cancel = True
            MsgBox("Use My Close button to close form.")
        Else
            MsgBox("See you next time.")
        End If

    End Sub 'Form3_Closing

    Sub ToggleControlBox()
        ' We do not want to disable the control box because
        ' this is our only opportunity to change the state
        ' the next time MyForm Load event Is triggered.

        Dim objBinaryWriter As BinaryWriter
        Dim objFileStream As FileStream

        Dim strFile As String = "..\SavedbolShowControlBox.scb"
        If File.Exists(strFile) Then File.Delete(strFile)
        objFileStream = New FileStream(strFile, FileMode.OpenOrCreate)
        objBinaryWriter = New BinaryWriter(objFileStream)

        If bolShowControlBox = True Then
            bolShowControlBox = False
        Else
            bolShowControlBox = True
        End If
        ' This writes one byte, which ReadBoolean in Load reads back.
        objBinaryWriter.Write(bolShowControlBox)
        objBinaryWriter.Close()
        objFileStream.Close()

    End Sub 'ToggleControlBox
End Class
