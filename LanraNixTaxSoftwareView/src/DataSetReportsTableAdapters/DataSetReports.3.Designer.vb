Option Strict Off
Option Explicit On

Namespace DataSetReportsTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class viewFormW2PerRecipientPerFilerTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SQLite.SQLiteDataAdapter
        
        Private _connection As Global.System.Data.SQLite.SQLiteConnection
        
        Private _transaction As Global.System.Data.SQLite.SQLiteTransaction
        
        Private _commandCollection() As Global.System.Data.SQLite.SQLiteCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SQLite.SQLiteDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SQLite.SQLiteConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SQLite.SQLiteCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SQLite.SQLiteTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SQLite.SQLiteCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SQLite.SQLiteDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "viewFormW2PerRecipientPerFiler"
            tableMapping.ColumnMappings.Add("COMPFEDID", "COMPFEDID")
            tableMapping.ColumnMappings.Add("P_NAME", "P_NAME")
            tableMapping.ColumnMappings.Add("P_NAME2", "P_NAME2")
            tableMapping.ColumnMappings.Add("Location", "Location")
            tableMapping.ColumnMappings.Add("FEDERALID", "FEDERALID")
            tableMapping.ColumnMappings.Add("P_ADDRLN1", "P_ADDRLN1")
            tableMapping.ColumnMappings.Add("P_ADDRLN2", "P_ADDRLN2")
            tableMapping.ColumnMappings.Add("FilerCity", "FilerCity")
            tableMapping.ColumnMappings.Add("FilerState", "FilerState")
            tableMapping.ColumnMappings.Add("FilerZip", "FilerZip")
            tableMapping.ColumnMappings.Add("Phone", "Phone")
            tableMapping.ColumnMappings.Add("R_SSN", "R_SSN")
            tableMapping.ColumnMappings.Add("R_FNAME", "R_FNAME")
            tableMapping.ColumnMappings.Add("R_LNAME", "R_LNAME")
            tableMapping.ColumnMappings.Add("R_MNAME", "R_MNAME")
            tableMapping.ColumnMappings.Add("R_SUFFIX", "R_SUFFIX")
            tableMapping.ColumnMappings.Add("PERSID", "PERSID")
            tableMapping.ColumnMappings.Add("RecAddress1", "RecAddress1")
            tableMapping.ColumnMappings.Add("RecAddress2", "RecAddress2")
            tableMapping.ColumnMappings.Add("RecCity", "RecCity")
            tableMapping.ColumnMappings.Add("RecState", "RecState")
            tableMapping.ColumnMappings.Add("RecZip", "RecZip")
            tableMapping.ColumnMappings.Add("FINISHED", "FINISHED")
            tableMapping.ColumnMappings.Add("ID_CLIENT", "ID_CLIENT")
            tableMapping.ColumnMappings.Add("ACCT_NO", "ACCT_NO")
            tableMapping.ColumnMappings.Add("Wages", "Wages")
            tableMapping.ColumnMappings.Add("FEDTX_WH", "FEDTX_WH")
            tableMapping.ColumnMappings.Add("SS_WAGES", "SS_WAGES")
            tableMapping.ColumnMappings.Add("SSTX_WH", "SSTX_WH")
            tableMapping.ColumnMappings.Add("MED_WAGES", "MED_WAGES")
            tableMapping.ColumnMappings.Add("MEDTX_WH", "MEDTX_WH")
            tableMapping.ColumnMappings.Add("SS_TIPS", "SS_TIPS")
            tableMapping.ColumnMappings.Add("ALLOC_TIPS", "ALLOC_TIPS")
            tableMapping.ColumnMappings.Add("DEP_BENF", "DEP_BENF")
            tableMapping.ColumnMappings.Add("NON_PLAN", "NON_PLAN")
            tableMapping.ColumnMappings.Add("VerificationCode", "VerificationCode")
            tableMapping.ColumnMappings.Add("CodeA", "CodeA")
            tableMapping.ColumnMappings.Add("CodeB", "CodeB")
            tableMapping.ColumnMappings.Add("CodeC", "CodeC")
            tableMapping.ColumnMappings.Add("CodeD", "CodeD")
            tableMapping.ColumnMappings.Add("AmtA", "AmtA")
            tableMapping.ColumnMappings.Add("AmtB", "AmtB")
            tableMapping.ColumnMappings.Add("AmtC", "AmtC")
            tableMapping.ColumnMappings.Add("AmtD", "AmtD")
            tableMapping.ColumnMappings.Add("CodeAyear", "CodeAyear")
            tableMapping.ColumnMappings.Add("CodeBYear", "CodeBYear")
            tableMapping.ColumnMappings.Add("CodeCYear", "CodeCYear")
            tableMapping.ColumnMappings.Add("CodeDYear", "CodeDYear")
            tableMapping.ColumnMappings.Add("IsStatutoryEmployee", "IsStatutoryEmployee")
            tableMapping.ColumnMappings.Add("IsRetirementPlan", "IsRetirementPlan")
            tableMapping.ColumnMappings.Add("IsThirdPartySickPay", "IsThirdPartySickPay")
            tableMapping.ColumnMappings.Add("OtherLine1", "OtherLine1")
            tableMapping.ColumnMappings.Add("OtherAmtLine1", "OtherAmtLine1")
            tableMapping.ColumnMappings.Add("OtherLine2", "OtherLine2")
            tableMapping.ColumnMappings.Add("OtherAmtLine2", "OtherAmtLine2")
            tableMapping.ColumnMappings.Add("OtherLine3", "OtherLine3")
            tableMapping.ColumnMappings.Add("OtherAmtLine3", "OtherAmtLine3")
            tableMapping.ColumnMappings.Add("StateCode1", "StateCode1")
            tableMapping.ColumnMappings.Add("StateCode2", "StateCode2")
            tableMapping.ColumnMappings.Add("StateId1", "StateId1")
            tableMapping.ColumnMappings.Add("StateId2", "StateId2")
            tableMapping.ColumnMappings.Add("AmtStateWages1", "AmtStateWages1")
            tableMapping.ColumnMappings.Add("AmtStateWages2", "AmtStateWages2")
            tableMapping.ColumnMappings.Add("AmtStateIncome1", "AmtStateIncome1")
            tableMapping.ColumnMappings.Add("AmtStateIncome2", "AmtStateIncome2")
            tableMapping.ColumnMappings.Add("AmtLocalWages1", "AmtLocalWages1")
            tableMapping.ColumnMappings.Add("AmtLocalWages2", "AmtLocalWages2")
            tableMapping.ColumnMappings.Add("AmtLocalIncome1", "AmtLocalIncome1")
            tableMapping.ColumnMappings.Add("AmtLocalIncome2", "AmtLocalIncome2")
            tableMapping.ColumnMappings.Add("LocalityName1", "LocalityName1")
            tableMapping.ColumnMappings.Add("LocalityName2", "LocalityName2")
            tableMapping.ColumnMappings.Add("IsVoid", "IsVoid")
            tableMapping.ColumnMappings.Add("IsStateFiling1", "IsStateFiling1")
            tableMapping.ColumnMappings.Add("IsStateFiling2", "IsStateFiling2")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SQLite.SQLiteConnection()
            Me._connection.ConnectionString = Global.System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SQLite.SQLiteCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SQLite.SQLiteCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME, " & _ 
                "FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, Fil"& _ 
                "erEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1, Filer"& _ 
                "Entity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity, F"& _ 
                "ilerEntity.AddressStateOrProvince AS FilerState, FilerEntity.AddressCountryCode"& _ 
                " || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone, Recipien"& _ 
                "tEntity.TaxId AS R_SSN, RecipientEntity.PersNameFirst AS R_FNAME, RecipientEnti"& _ 
                "ty.PersNameLast AS R_LNAME, RecipientEntity.PersNameMiddle AS R_MNAME, Recipien"& _ 
                "tEntity.PersNameSuffix AS R_SUFFIX, Recipient.Id AS PERSID, RecipientEntity.Add"& _ 
                "ressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddres"& _ 
                "s2, RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvi"& _ 
                "nce AS RecState, RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.Ad"& _ 
                "dressPostalCode AS RecZip, W2.IsFinished AS FINISHED, W2.ClientId AS ID_CLIENT, "& _ 
                "W2.ControlNo AS ACCT_NO, W2.AmtWages AS Wages, W2.AmtFedIncomeTWH AS FEDTX_WH, "& _ 
                "W2.AmtSSWages AS SS_WAGES, W2.AmtSSTWH AS SSTX_WH, W2.AmtMedicareWagesTips AS ME"& _ 
                "D_WAGES, W2.AmtMedicareTWH AS MEDTX_WH, W2.AmtSSTips AS SS_TIPS, W2.AmtAllocated"& _ 
                "Tips AS ALLOC_TIPS, W2.AmtDependentCareBenefits AS DEP_BENF, W2.AmtNonqualifiedP"& _ 
                "lans AS NON_PLAN, W2.VerificationCode, W2.CodeA, W2.CodeB, W2.CodeC, W2.CodeD, "& _ 
                "W2.AmtA, W2.AmtB, W2.AmtC, W2.AmtD, W2.CodeAyear, W2.CodeBYear, W2.CodeCYear, W2"& _ 
                ".CodeDYear, W2.IsStatutoryEmployee, W2.IsRetirementPlan, W2.IsThirdPartySickPay"& _ 
                ", W2.OtherLine1, W2.OtherAmtLine1, W2.OtherLine2, W2.OtherAmtLine2, W2.OtherLin"& _ 
                "e3, W2.OtherAmtLine3, W2.StateCode1, W2.StateCode2, W2.StateId1, W2.StateId2, W"& _ 
                "2.AmtStateWages1, W2.AmtStateWages2, W2.AmtStateIncome1, W2.AmtStateIncome2, W2"& _ 
                ".AmtLocalWages1, W2.AmtLocalWages2, W2.AmtLocalIncome1, W2.AmtLocalIncome2, W2."& _ 
                "LocalityName1, W2.LocalityName2, W2.IsVoid, W2.IsStateFiling1, W2.IsStateFiling"& _ 
                "2"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM            BusinessEntity RecipientEntit"& _ 
                "y INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         Recipient ON RecipientEntity.Id ="& _ 
                " Recipient.RecipientEntityId INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         Filer ON"& _ 
                " Recipient.FilerId = Filer.Id INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        "& _ 
                " BusinessEntity FilerEntity ON Filer.FilerEntityId = FilerEntity.Id INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "             lkupCountry RecipientCountry ON RecipientEntity.AddressCountryCode "& _ 
                "= RecipientCountry.Code INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         IrsFormDataW"& _ 
                "2 W2 ON Recipient.Id = W2.RecipientId"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE        (W2.IsFinished "& _ 
                "= 1)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY P_NAME, R_SSN, R_FNAME"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSetReports.viewFormW2PerRecipientPerFilerDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As DataSetReports.viewFormW2PerRecipientPerFilerDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DataSetReports.viewFormW2PerRecipientPerFilerDataTable = New DataSetReports.viewFormW2PerRecipientPerFilerDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class IrsFormW2TotalsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SQLite.SQLiteDataAdapter
        
        Private _connection As Global.System.Data.SQLite.SQLiteConnection
        
        Private _transaction As Global.System.Data.SQLite.SQLiteTransaction
        
        Private _commandCollection() As Global.System.Data.SQLite.SQLiteCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SQLite.SQLiteDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SQLite.SQLiteConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SQLite.SQLiteCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SQLite.SQLiteTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SQLite.SQLiteCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SQLite.SQLiteDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "IrsFormW2Totals"
            tableMapping.ColumnMappings.Add("Id", "Id")
            tableMapping.ColumnMappings.Add("P_NAME", "P_NAME")
            tableMapping.ColumnMappings.Add("FINISHED", "FINISHED")
            tableMapping.ColumnMappings.Add("P_NAME2", "P_NAME2")
            tableMapping.ColumnMappings.Add("Location", "Location")
            tableMapping.ColumnMappings.Add("FEDERALID", "FEDERALID")
            tableMapping.ColumnMappings.Add("WAGES", "WAGES")
            tableMapping.ColumnMappings.Add("FEDTX_WH", "FEDTX_WH")
            tableMapping.ColumnMappings.Add("SS_WAGES", "SS_WAGES")
            tableMapping.ColumnMappings.Add("SSTX_WH", "SSTX_WH")
            tableMapping.ColumnMappings.Add("MED_WAGES", "MED_WAGES")
            tableMapping.ColumnMappings.Add("MEDTX_WH", "MEDTX_WH")
            tableMapping.ColumnMappings.Add("SS_TIPS", "SS_TIPS")
            tableMapping.ColumnMappings.Add("ALLOC_TPS", "ALLOC_TPS")
            tableMapping.ColumnMappings.Add("DEP_BENF", "DEP_BENF")
            tableMapping.ColumnMappings.Add("NON_PLAN", "NON_PLAN")
            tableMapping.ColumnMappings.Add("AmtA", "AmtA")
            tableMapping.ColumnMappings.Add("AmtB", "AmtB")
            tableMapping.ColumnMappings.Add("AmtC", "AmtC")
            tableMapping.ColumnMappings.Add("AmtD", "AmtD")
            tableMapping.ColumnMappings.Add("Other1", "Other1")
            tableMapping.ColumnMappings.Add("Other2", "Other2")
            tableMapping.ColumnMappings.Add("Other3", "Other3")
            tableMapping.ColumnMappings.Add("STWGS_LN1", "STWGS_LN1")
            tableMapping.ColumnMappings.Add("STWGS_LN2", "STWGS_LN2")
            tableMapping.ColumnMappings.Add("STTX_LN1", "STTX_LN1")
            tableMapping.ColumnMappings.Add("STTX_LN2", "STTX_LN2")
            tableMapping.ColumnMappings.Add("LOCWG_LN1", "LOCWG_LN1")
            tableMapping.ColumnMappings.Add("LOCWG_LN2", "LOCWG_LN2")
            tableMapping.ColumnMappings.Add("LOCTX_LN2", "LOCTX_LN2")
            tableMapping.ColumnMappings.Add("LOCTX_LN1", "LOCTX_LN1")
            tableMapping.ColumnMappings.Add("CountOfCOMPFEDID", "CountOfCOMPFEDID")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SQLite.SQLiteConnection()
            Me._connection.ConnectionString = Global.System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SQLite.SQLiteCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SQLite.SQLiteCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, W2.IsFinished AS FINISHED, Fil"& _ 
                "erEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerE"& _ 
                "ntity.TaxId AS FEDERALID, SUM(W2.AmtWages) AS WAGES, SUM(W2.AmtFedIncomeTWH) AS"& _ 
                " FEDTX_WH, SUM(W2.AmtSSWages) AS SS_WAGES, SUM(W2.AmtSSTWH) AS SSTX_WH, SUM(W2.A"& _ 
                "mtMedicareWagesTips) AS MED_WAGES, SUM(W2.AmtMedicareTWH) AS MEDTX_WH, SUM(W2.Am"& _ 
                "tSSTips) AS SS_TIPS, SUM(W2.AmtAllocatedTips) AS ALLOC_TPS, SUM(W2.AmtDependentC"& _ 
                "areBenefits) AS DEP_BENF, SUM(W2.AmtNonqualifiedPlans) AS NON_PLAN, SUM(W2.AmtA)"& _ 
                " AS AmtA, SUM(W2.AmtB) AS AmtB, SUM(W2.AmtC) AS AmtC, SUM(W2.AmtD) AS AmtD, SUM(W"& _ 
                "2.OtherAmtLine1) AS Other1, SUM(W2.OtherAmtLine2) AS Other2, SUM(W2.OtherAmtLine"& _ 
                "3) AS Other3, SUM(W2.AmtStateWages1) AS STWGS_LN1, SUM(W2.AmtStateWages2) AS STW"& _ 
                "GS_LN2, SUM(W2.AmtStateIncome1) AS STTX_LN1, SUM(W2.AmtStateIncome2) AS STTX_LN2"& _ 
                ", SUM(W2.AmtLocalWages1) AS LOCWG_LN1, SUM(W2.AmtLocalWages2) AS LOCWG_LN2, SUM("& _ 
                "W2.AmtLocalIncome1) AS LOCTX_LN1, SUM(W2.AmtLocalIncome2) AS LOCTX_LN2, COUNT(Fi"& _ 
                "lerEntity.TaxId) AS CountOfCOMPFEDID"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM            Filer INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        "& _ 
                " Recipient ON Filer.Id = Recipient.FilerId INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         Bu"& _ 
                "sinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JO"& _ 
                "IN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         IrsFormDataW2 AS W2 ON Recipient.Id = W2.Re"& _ 
                "cipientId"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, Fil"& _ 
                "erEntity.CompOfficeCode, FilerEntity.TaxId, W2.IsFinished, Filer.Id"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"HAVING   "& _ 
                "     (W2.IsFinished = 1)"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSetReports.IrsFormW2TotalsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As DataSetReports.IrsFormW2TotalsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DataSetReports.IrsFormW2TotalsDataTable = New DataSetReports.IrsFormW2TotalsDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
