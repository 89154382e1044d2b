''' <summary>Opens the screen whose class name is the first argument, e.g. frmTELVILIO_DM_Xa_phuong_tt.</summary>
Module Program
    Sub Main(ByVal args As String())
        Dim screen As Type = GetType(frmTemplateDev).Assembly.GetType("TELVILIO.Catalogue." & args(0), True)
        Application.Run(CType(Activator.CreateInstance(screen), Form))
    End Sub
End Module
