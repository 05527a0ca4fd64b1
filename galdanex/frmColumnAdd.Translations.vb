Partial Public Class frmColumnAdd

    ''' <summary>
    ''' The program's string table (XVST.mainres), read as Translations.GetString(key) in this form.
    ''' </summary>
    Private ReadOnly Property Translations As System.Resources.ResourceManager
        Get
            Return XVST.mainres
        End Get
    End Property

End Class
