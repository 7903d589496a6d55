Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins the program as frmSplash does: a copy of the built RePro.db3 opened as mySQLite.
''' </summary>
Public Module Programa
    Private blnAberta As Boolean

    Public Sub AbrirBase()
        If blnAberta Then Return
        Dim strCopia As String = Path.Combine(Path.GetTempPath(), "RePro-" & Guid.NewGuid.ToString("N") & ".db3")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RePro.db3"), strCopia)
        RePro.strMyDBString = "data source=" & strCopia & ";"
        RePro.mySQLite.Open(RePro.strMyDBString, "")
        blnAberta = True
    End Sub

    ''' <summary>
    ''' Runs the action, closing each message box it opens; returns how many were closed.
    ''' </summary>
    Public Function FecharDialogos(ByVal acao As Action) As Integer
        Dim intFechados As Integer
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                     If frm.Modal Then frm.Close() : intFechados += 1
                                 Next
                             End Sub
        tmr.Start()
        acao()
        tmr.Stop()
        Return intFechados
    End Function

    Public Function Privado(ByVal obj As Object, ByVal nome As String) As Object
        Return obj.GetType.GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obj, Nothing)
    End Function
End Module
