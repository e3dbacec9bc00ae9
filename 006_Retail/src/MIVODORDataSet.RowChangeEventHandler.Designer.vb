Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub SP_GET_CARTA_VALORI_EMESSARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_GET_CARTA_VALORI_EMESSARowChangeEvent)
    
    Public Delegate Sub SP_GET_DDTRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_GET_DDTRowChangeEvent)
    
    Public Delegate Sub SP_GET_DDT_EMESSIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_GET_DDT_EMESSIRowChangeEvent)
    
    Public Delegate Sub SP_GET_FATTURA_EMESSARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_GET_FATTURA_EMESSARowChangeEvent)
    
    Public Delegate Sub SP_GET_RICEVUTA_FISCALERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_GET_RICEVUTA_FISCALERowChangeEvent)
    
    Public Delegate Sub SP_GET_U88_PATENTINORowChangeEventHandler(ByVal sender As Object, ByVal e As SP_GET_U88_PATENTINORowChangeEvent)
    
    Public Delegate Sub SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEvent)
    
    Public Delegate Sub SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEvent)
    
    Public Delegate Sub SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEvent)
    
    Public Delegate Sub SP_READ_FATTURA_DIFFERITARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_FATTURA_DIFFERITARowChangeEvent)
    
    Public Delegate Sub SP_READ_FOR_FATTURAZIONE_BUONIPASTORowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_FOR_FATTURAZIONE_BUONIPASTORowChangeEvent)
    
    Public Delegate Sub SP_READ_GIACENZERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_GIACENZERowChangeEvent)
    
    Public Delegate Sub SP_READ_MOVIMENTI_GIACENZERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_MOVIMENTI_GIACENZERowChangeEvent)
    
    Public Delegate Sub SP_READ_OPERATORI_INGRESSIUSCITERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_OPERATORI_INGRESSIUSCITERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINE_LOGISTARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINE_LOGISTARowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_ESTERNI_DA_SALDARERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_ESTERNI_DA_SALDARERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_INTERNI_DA_SALDARERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_INTERNI_DA_SALDARERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_INTERNI_IN_COMPILAZIONERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_INTERNI_IN_COMPILAZIONERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_INTERNI_IN_EVASIONERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_INTERNI_IN_EVASIONERowChangeEvent)
    
    Public Delegate Sub SP_READ_ORDINI_INTERNI_IN_SPEDIZIONERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_ORDINI_INTERNI_IN_SPEDIZIONERowChangeEvent)
    
    Public Delegate Sub SP_READ_U88_DATAFAXRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_U88_DATAFAXRowChangeEvent)
    
    Public Delegate Sub SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent)
    
    Public Delegate Sub SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_AGENZIERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_AGENZIERowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_BANCHERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_BANCHERowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_CATEGORIERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_CATEGORIERowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_CLIENTIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_CLIENTIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_EMITTENTIBPRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_EMITTENTIBPRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_FORNITORIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_FORNITORIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_GRUPPIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_GRUPPIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_MARCHERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_MARCHERowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_OPERATORIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_OPERATORIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_SETTORIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_SETTORIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_TURNIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_TURNIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_ANAGRAFICA_VETTORIRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_ANAGRAFICA_VETTORIRowChangeEvent)
    
    Public Delegate Sub SP_REPORT_STAMPA_FIDELITYRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_REPORT_STAMPA_FIDELITYRowChangeEvent)
    
    Public Delegate Sub SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEventHandler(ByVal sender As Object, ByVal e As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEvent)
    
    Public Delegate Sub SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEvent)
    
    Public Delegate Sub SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEvent)
    
    Public Delegate Sub SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEvent)
    
    Public Delegate Sub SP_STAT_FIDELITY_BY_CLIENTERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_FIDELITY_BY_CLIENTERowChangeEvent)
    
    Public Delegate Sub SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERowChangeEvent)
    
    Public Delegate Sub SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEvent)
    
    Public Delegate Sub SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent)
    
    Public Delegate Sub SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEvent)
    
    Public Delegate Sub SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEvent)
    
    Public Delegate Sub SP_STAT_VENDITE_WITH_FIDELITYRowChangeEventHandler(ByVal sender As Object, ByVal e As SP_STAT_VENDITE_WITH_FIDELITYRowChangeEvent)
    
    Partial Public Class SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEvent
        Inherits Global.System.EventArgs
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_STAMPA_FIDELITYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_REPORT_STAMPA_FIDELITYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_REPORT_STAMPA_FIDELITYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_REPORT_STAMPA_FIDELITYRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_ATTESTATO_VENDITA_GENERALERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_ATTESTATO_VENDITA_GENERALERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_ATTESTATO_VENDITA_GENERALERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_MOVIMENTI_GIACENZERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_MOVIMENTI_GIACENZERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_MOVIMENTI_GIACENZERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_MOVIMENTI_GIACENZERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_VENDITE_WITH_FIDELITYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_VENDITE_WITH_FIDELITYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_VENDITE_WITH_FIDELITYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_VENDITE_WITH_FIDELITYRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_CLIENTERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_FIDELITY_BY_CLIENTERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_FIDELITY_BY_CLIENTERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_FIDELITY_BY_CLIENTERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_GIACENZERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_GIACENZERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_GIACENZERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_GIACENZERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_U88_DATAFAXRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_U88_DATAFAXRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_U88_DATAFAXRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_U88_DATAFAXRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
