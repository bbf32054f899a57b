Public Class FrmFont
    ''' <summary>
    ''' Shared so choices outlast the form; index 0 is Heading1, 1 Heading2, 2 Standard.
    ''' </summary>
    Public Shared Fonts() As String = {"Arial", "Arial", "Arial"}
    Public Shared Sizes() As Byte = {18, 16, 12}
    Private Sub FrmFont_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CbxFont1.SelectedItem = Fonts(0)
        CbxFont2.SelectedItem = Fonts(1)
        CbxFont3.SelectedItem = Fonts(2)
        ' Sizes outside a box's range (8-24, Standard 8-16) make setting Value throw.
        NumSize1.Value = Sizes(0)
        NumSize2.Value = Sizes(1)
        NumSize3.Value = Sizes(2)
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        Fonts(0) = CStr(CbxFont1.SelectedItem)
        Fonts(1) = CStr(CbxFont2.SelectedItem)
        Fonts(2) = CStr(CbxFont3.SelectedItem)
        Sizes(0) = Convert.ToByte(NumSize1.Value)
        Sizes(1) = Convert.ToByte(NumSize2.Value)
        Sizes(2) = Convert.ToByte(NumSize3.Value)
    End Sub

    ''' <summary>
    ''' Applies the choices and keeps them in config.cfg's Formatting group (taken from the settings
    ''' template, which holds the fonts in use), read back by Settings.LoadSettings at start.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BtnApply_Click(sender, e)
        Dim path = $"{FrmMenu.DataRoot}\config.cfg"
        Dim doc As XDocument = XDocument.Load(path)
        doc.Descendants("Formatting").Remove()
        doc.Descendants("Reporting").ElementAt(0).Add(Settings.BlankSettingDoc().Descendants("Formatting"))
        doc.Save(path)
    End Sub
End Class
