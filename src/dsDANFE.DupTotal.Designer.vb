Option Strict Off
Option Explicit On

Partial Public Class dsDANFE
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtDupDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtDupRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nDup9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnDup9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dVenc9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndVenc9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property vDup9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvDup9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtDupRow
            Get
                Return CType(Me.Rows(index),dtDupRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AdddtDupRow(ByVal row As dtDupRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AdddtDupRow(ByVal nDup1 As String, ByVal dVenc1 As String, ByVal vDup1 As String, ByVal nDup2 As String, ByVal dVenc2 As String, ByVal vDup2 As String, ByVal nDup3 As String, ByVal dVenc3 As String, ByVal vDup3 As String, ByVal nDup4 As String, ByVal dVenc4 As String, ByVal vDup4 As String, ByVal nDup5 As String, ByVal dVenc5 As String, ByVal vDup5 As String, ByVal nDup6 As String, ByVal dVenc6 As String, ByVal vDup6 As String, ByVal nDup7 As String, ByVal dVenc7 As String, ByVal vDup7 As String, ByVal nDup8 As String, ByVal dVenc8 As String, ByVal vDup8 As String, ByVal nDup9 As String, ByVal dVenc9 As String, ByVal vDup9 As String) As dtDupRow
            Dim rowdtDupRow As dtDupRow = CType(Me.NewRow,dtDupRow)
            Dim columnValuesArray() As Object = New Object() {nDup1, dVenc1, vDup1, nDup2, dVenc2, vDup2, nDup3, dVenc3, vDup3, nDup4, dVenc4, vDup4, nDup5, dVenc5, vDup5, nDup6, dVenc6, vDup6, nDup7, dVenc7, vDup7, nDup8, dVenc8, vDup8, nDup9, dVenc9, vDup9}
            rowdtDupRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtDupRow)
            Return rowdtDupRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtDupDataTable = CType(MyBase.Clone,dtDupDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtDupDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnnDup1 = MyBase.Columns("nDup1")
            Me.columndVenc1 = MyBase.Columns("dVenc1")
            Me.columnvDup1 = MyBase.Columns("vDup1")
            Me.columnnDup2 = MyBase.Columns("nDup2")
            Me.columndVenc2 = MyBase.Columns("dVenc2")
            Me.columnvDup2 = MyBase.Columns("vDup2")
            Me.columnnDup3 = MyBase.Columns("nDup3")
            Me.columndVenc3 = MyBase.Columns("dVenc3")
            Me.columnvDup3 = MyBase.Columns("vDup3")
            Me.columnnDup4 = MyBase.Columns("nDup4")
            Me.columndVenc4 = MyBase.Columns("dVenc4")
            Me.columnvDup4 = MyBase.Columns("vDup4")
            Me.columnnDup5 = MyBase.Columns("nDup5")
            Me.columndVenc5 = MyBase.Columns("dVenc5")
            Me.columnvDup5 = MyBase.Columns("vDup5")
            Me.columnnDup6 = MyBase.Columns("nDup6")
            Me.columndVenc6 = MyBase.Columns("dVenc6")
            Me.columnvDup6 = MyBase.Columns("vDup6")
            Me.columnnDup7 = MyBase.Columns("nDup7")
            Me.columndVenc7 = MyBase.Columns("dVenc7")
            Me.columnvDup7 = MyBase.Columns("vDup7")
            Me.columnnDup8 = MyBase.Columns("nDup8")
            Me.columndVenc8 = MyBase.Columns("dVenc8")
            Me.columnvDup8 = MyBase.Columns("vDup8")
            Me.columnnDup9 = MyBase.Columns("nDup9")
            Me.columndVenc9 = MyBase.Columns("dVenc9")
            Me.columnvDup9 = MyBase.Columns("vDup9")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnnDup1 = New Global.System.Data.DataColumn("nDup1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup1)
            Me.columndVenc1 = New Global.System.Data.DataColumn("dVenc1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc1)
            Me.columnvDup1 = New Global.System.Data.DataColumn("vDup1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup1)
            Me.columnnDup2 = New Global.System.Data.DataColumn("nDup2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup2)
            Me.columndVenc2 = New Global.System.Data.DataColumn("dVenc2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc2)
            Me.columnvDup2 = New Global.System.Data.DataColumn("vDup2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup2)
            Me.columnnDup3 = New Global.System.Data.DataColumn("nDup3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup3)
            Me.columndVenc3 = New Global.System.Data.DataColumn("dVenc3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc3)
            Me.columnvDup3 = New Global.System.Data.DataColumn("vDup3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup3)
            Me.columnnDup4 = New Global.System.Data.DataColumn("nDup4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup4)
            Me.columndVenc4 = New Global.System.Data.DataColumn("dVenc4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc4)
            Me.columnvDup4 = New Global.System.Data.DataColumn("vDup4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup4)
            Me.columnnDup5 = New Global.System.Data.DataColumn("nDup5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup5)
            Me.columndVenc5 = New Global.System.Data.DataColumn("dVenc5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc5)
            Me.columnvDup5 = New Global.System.Data.DataColumn("vDup5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup5)
            Me.columnnDup6 = New Global.System.Data.DataColumn("nDup6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup6)
            Me.columndVenc6 = New Global.System.Data.DataColumn("dVenc6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc6)
            Me.columnvDup6 = New Global.System.Data.DataColumn("vDup6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup6)
            Me.columnnDup7 = New Global.System.Data.DataColumn("nDup7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup7)
            Me.columndVenc7 = New Global.System.Data.DataColumn("dVenc7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc7)
            Me.columnvDup7 = New Global.System.Data.DataColumn("vDup7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup7)
            Me.columnnDup8 = New Global.System.Data.DataColumn("nDup8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup8)
            Me.columndVenc8 = New Global.System.Data.DataColumn("dVenc8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc8)
            Me.columnvDup8 = New Global.System.Data.DataColumn("vDup8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup8)
            Me.columnnDup9 = New Global.System.Data.DataColumn("nDup9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnDup9)
            Me.columndVenc9 = New Global.System.Data.DataColumn("dVenc9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndVenc9)
            Me.columnvDup9 = New Global.System.Data.DataColumn("vDup9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvDup9)
            Me.columnnDup1.Caption = "nDup"
            Me.columndVenc1.Caption = "dVenc"
            Me.columnvDup1.Caption = "vDup"
            Me.columnnDup2.Caption = "nDup"
            Me.columndVenc2.Caption = "dVenc"
            Me.columnvDup2.Caption = "vDup"
            Me.columnnDup3.Caption = "nDup"
            Me.columndVenc3.Caption = "dVenc"
            Me.columnvDup3.Caption = "vDup"
            Me.columnnDup4.Caption = "nDup"
            Me.columndVenc4.Caption = "dVenc"
            Me.columnvDup4.Caption = "vDup"
            Me.columnnDup5.Caption = "nDup"
            Me.columndVenc5.Caption = "dVenc"
            Me.columnvDup5.Caption = "vDup"
            Me.columnnDup6.Caption = "nDup"
            Me.columndVenc6.Caption = "dVenc"
            Me.columnvDup6.Caption = "vDup"
            Me.columnnDup7.Caption = "nDup"
            Me.columndVenc7.Caption = "dVenc"
            Me.columnvDup7.Caption = "vDup"
            Me.columnnDup8.Caption = "nDup"
            Me.columndVenc8.Caption = "dVenc"
            Me.columnvDup8.Caption = "vDup"
            Me.columnnDup9.Caption = "nDup"
            Me.columndVenc9.Caption = "dVenc"
            Me.columnvDup9.Caption = "vDup"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewdtDupRow() As dtDupRow
            Return CType(Me.NewRow,dtDupRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtDupRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtDupRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtDupRowChangedEvent) Is Nothing) Then
                RaiseEvent dtDupRowChanged(Me, New dtDupRowChangeEvent(CType(e.Row,dtDupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtDupRowChangingEvent) Is Nothing) Then
                RaiseEvent dtDupRowChanging(Me, New dtDupRowChangeEvent(CType(e.Row,dtDupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtDupRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtDupRowDeleted(Me, New dtDupRowChangeEvent(CType(e.Row,dtDupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtDupRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtDupRowDeleting(Me, New dtDupRowChangeEvent(CType(e.Row,dtDupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovedtDupRow(ByVal row As dtDupRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsDANFE = New dsDANFE()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtDupDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dtTotalDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtTotalRow)
        
        Private columnvBC As Global.System.Data.DataColumn
        
        Private columnvICMS As Global.System.Data.DataColumn
        
        Private columnvBCST As Global.System.Data.DataColumn
        
        Private columnvST As Global.System.Data.DataColumn
        
        Private columnvProd As Global.System.Data.DataColumn
        
        Private columnvFrete As Global.System.Data.DataColumn
        
        Private columnvSeg As Global.System.Data.DataColumn
        
        Private columnvDesc As Global.System.Data.DataColumn
        
        Private columnvOutro As Global.System.Data.DataColumn
        
        Private columnvIPI As Global.System.Data.DataColumn
        
        Private columnvNF As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtTotal"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
    End Class
    
End Class
