Option Compare Text
Imports System.IO
''' <summary>
''' System > Cheque Layout Designer: edits the cheque layout file CHEQ_VSI.FLXR in the data
''' folder (FrmMain copies the default one there before opening this screen). The layout is the
''' report definition, an XML document; it is shown as text, checked to be well-formed XML before
''' it is saved, and the previous file is kept as CHEQ_VSI.BAK.
''' </summary>
Public Class CheqDesign
    Private ReadOnly cLayoutFile As String = SysVar.iDataFilePath & "CHEQ_VSI.FLXR"
    Private lChanged As Boolean

    Private Sub CheqDesign_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnSave, "Save the Cheque Layout")
        ToolTip.SetToolTip(BtnReload, "Discard changes and Reload the Cheque Layout from file")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Cheque Layout Designer")
        LoadLayout()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub LoadLayout()
        LblFile.Text = cLayoutFile
        If File.Exists(cLayoutFile) Then
            TxtLayout.Text = File.ReadAllText(cLayoutFile)
        Else
            TxtLayout.Clear()
            MsgBox("Cheque Layout file not found: " & cLayoutFile, MsgBoxStyle.Critical, "Cheque Layout Designer")
        End If
        lChanged = False
    End Sub

    Private Function SaveLayout() As Boolean
        Try
            System.Xml.Linq.XDocument.Parse(TxtLayout.Text)
        Catch ex As Exception
            MsgBox("The Layout is not valid XML and was not saved: " & ex.Message, MsgBoxStyle.Critical, "Cheque Layout Designer")
            Return False
        End Try
        Try
            If File.Exists(cLayoutFile) Then File.Copy(cLayoutFile, Path.ChangeExtension(cLayoutFile, ".BAK"), True)
            File.WriteAllText(cLayoutFile, TxtLayout.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Cheque Layout Designer")
            Return False
        End Try
        lChanged = False
        Return True
    End Function

    Private Sub TxtLayout_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtLayout.TextChanged
        lChanged = True
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        If SaveLayout() Then MsgBox("Cheque Layout Saved.", MsgBoxStyle.Information, "Cheque Layout Designer")
    End Sub

    Private Sub BtnReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReload.Click
        LoadLayout()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CheqDesign_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If lChanged AndAlso MsgBox("Cheque Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Cheque Layout Designer") = MsgBoxResult.Yes Then
            If Not SaveLayout() Then e.Cancel = True
        End If
    End Sub
End Class
