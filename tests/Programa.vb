Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins the program as frmSplash does: a copy of the built RePro.db3 opened as mySQLite, then
''' the client connection read from it.
''' </summary>
Public Module Programa
    Private blnAberta As Boolean

    ''' <summary>
    ''' The texts of the message boxes that FecharDialogos answered last.
    ''' </summary>
    Public ReadOnly Mensagens As New List(Of String)

    Public Sub AbrirBase()
        If blnAberta Then Return
        Dim strCopia As String = Path.Combine(Path.GetTempPath(), "RePro-" & Guid.NewGuid.ToString("N") & ".db3")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RePro.db3"), strCopia)
        RePro.strMyDBString = "data source=" & strCopia & ";"
        RePro.mySQLite.Open(RePro.strMyDBString, "")
        RePro.PegaConexaoCliente()
        blnAberta = True
    End Sub

    ''' <summary>
    ''' Runs the action, answering each dialog it opens with Yes, Open (or its first button), after
    ''' typing texto into the dialog's first text box, or a file dialog's name box, when given; returns
    ''' how many.
    ''' </summary>
    Public Function FecharDialogos(ByVal acao As Action, Optional ByVal texto As String = Nothing) As Integer
        Dim intFechados As Integer
        Dim tmr As New Timer With {.Interval = 100}
        Mensagens.Clear()
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                     If Not frm.Modal Then Continue For
                                     Dim campo = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                     If campo IsNot Nothing Then Mensagens.Add(CStr(campo.GetValue(frm)))
                                     Dim campoTexto = frm.Controls.OfType(Of TextBox).Cast(Of Control).Concat(frm.Controls.OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)).FirstOrDefault
                                     If texto IsNot Nothing AndAlso campoTexto IsNot Nothing Then campoTexto.Text = texto
                                     Dim botoes = frm.Controls.OfType(Of Button).OrderBy(Function(b) If(b.DialogResult = DialogResult.Yes OrElse b.Text = "Open" OrElse b.Text = "Save", 0, 1))
                                     If botoes.Any Then botoes.First.PerformClick() Else frm.Close()
                                     intFechados += 1
                                 Next
                             End Sub
        tmr.Start()
        acao()
        tmr.Stop()
        Return intFechados
    End Function

    ''' <summary>
    ''' The main window, shown, as after the login.
    ''' </summary>
    Public Function Principal() As Form
        RePro.My.MyProject.Forms.MDIMain.Show()
        Return RePro.My.MyProject.Forms.MDIMain
    End Function

    Public Function Privado(ByVal obj As Object, ByVal nome As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType.GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obj, args)
    End Function

    ''' <summary>
    ''' Clicks the enabled toolbar button with the tag, as a mouse click does.
    ''' </summary>
    Public Sub Clicar(ByVal barra As ToolStrip, ByVal tag As String)
        Dim item As ToolStripItem = barra.Items.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = tag)
        Assert.True(item.Enabled, tag & " desabilitado")
        Privado(barra, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    <Runtime.InteropServices.DllImport("libX11")>
    Private Function XSetInputFocus(ByVal display As IntPtr, ByVal window As IntPtr, ByVal revert As Integer, ByVal time As IntPtr) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libX11")>
    Private Function XSync(ByVal display As IntPtr, ByVal discard As Boolean) As Integer
    End Function

    ''' <summary>
    ''' Gives the window the X input focus, as a window manager does when it activates it (Xvfb has
    ''' none), so that SendKeys reaches its focused control.
    ''' </summary>
    Public Sub Ativar(ByVal frm As Form)
        Dim display As IntPtr = Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms").GetField("DisplayHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        XSetInputFocus(display, frm.Handle, 2, IntPtr.Zero)
        XSync(display, False)
    End Sub

    ''' <summary>
    ''' Runs the statements on the client database (the program's connection unless another is given).
    ''' </summary>
    Public Sub Cliente(ByVal sql As String)
        Cliente(RePro.strConnString, sql)
    End Sub

    Public Sub Cliente(ByVal conexao As String, ByVal sql As String)
        Dim cn As New ADODB.Connection With {.ConnectionString = conexao}
        cn.Open()
        cn.Execute(sql)
        cn.Close()
    End Sub

    ''' <summary>
    ''' The first value the query gives on the client database, as text.
    ''' </summary>
    Public Function ClienteValor(ByVal sql As String) As String
        Return ClienteValor(RePro.strConnString, sql)
    End Function

    Public Function ClienteValor(ByVal conexao As String, ByVal sql As String) As String
        Dim cn As New ADODB.Connection With {.ConnectionString = conexao}, rs As New ADODB.Recordset
        cn.Open()
        rs.Open(sql, cn)
        ClienteValor = rs.Fields(0).Value.ToString
        cn.Close()
    End Function

    Public Function Consulta(ByVal sql As String) As Object
        Return RePro.mySQLite.ExecuteReturn(sql)
    End Function
End Module
