Option Strict On
Option Explicit On

Imports System
Imports System.IO
Public Class frmErrorMessage
    Public m_sFileName As String

    Sub New(ByVal sFileName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_sFileName = sFileName

    End Sub

    ''' <summary>
    ''' Reads the whole log each time the form loads. A missing file or a read error is shown in a
    ''' message box, and the form still opens with an empty text box.
    ''' </summary>
    Private Sub frmErrorMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If File.Exists(m_sFileName) = True Then
                Dim sr As StreamReader = New StreamReader(m_sFileName)
                TextBox1.Text = sr.ReadToEnd

                ' Set the selection start to be before 
                ' the first character in the text box.
                TextBox1.SelectionStart = 0

                ' Set the selection length to be zero so that
                ' no characters are selected in the text box.
                TextBox1.SelectionLength = 0

                sr.Close()
            Else
                MessageBox.Show("The log file '" & m_sFileName & "' does not exist.", "ERROR", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
