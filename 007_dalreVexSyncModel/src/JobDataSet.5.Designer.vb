Option Strict Off
Option Explicit On

Partial Public Class JobDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CreateSQLStatement() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.CreateSQLStatementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreateSQLStatement' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CreateSQLStatementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property JobStatusMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.JobStatusMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobStatusMessage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.JobStatusMessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CreateDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJob.CreateDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreateDate' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CreateDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IsFirstUnreadRun() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.IsFirstUnreadRunColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsFirstUnreadRun' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.IsFirstUnreadRunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UseUnReadData() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseUnReadDataColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseUnReadData' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseUnReadDataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EditSQLStatement() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EditSQLStatementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EditSQLStatement' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EditSQLStatementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Delimiter() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.DelimiterColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Delimiter' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.DelimiterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LineEnding() As Short
            Get
                Try 
                    Return CType(Me(Me.tableJob.LineEndingColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LineEnding' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.LineEndingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DelimiterUseUnicode() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.DelimiterUseUnicodeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelimiterUseUnicode' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.DelimiterUseUnicodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MakeDataFlat() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.MakeDataFlatColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MakeDataFlat' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.MakeDataFlatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ChainToJobID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableJob.ChainToJobIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainToJobID' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ChainToJobIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ChainFromJobName() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ChainFromJobNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainFromJobName' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ChainFromJobNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BlankDateValue() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.BlankDateValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BlankDateValue' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.BlankDateValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GpsFormat() As Short
            Get
                Try 
                    Return CType(Me(Me.tableJob.GpsFormatColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsFormat' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.GpsFormatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ChainGroup() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.ChainGroupColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainGroup' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ChainGroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property AuthExpireDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJob.AuthExpireDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuthExpireDate' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.AuthExpireDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FileSystemType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.FileSystemTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FileSystemType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.FileSystemTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property AttachmentBasePath() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.AttachmentBasePathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttachmentBasePath' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.AttachmentBasePathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property AttachmentFileSystemType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.AttachmentFileSystemTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttachmentFileSystemType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.AttachmentFileSystemTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EmailSSL() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailSSLColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailSSL' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailSSLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EmailAttachFile() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailAttachFileColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailAttachFile' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailAttachFileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TemplatePath() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.TemplatePathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TemplatePath' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.TemplatePathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TemplateFileSystemType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.TemplateFileSystemTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TemplateFileSystemType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.TemplateFileSystemTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KeyField() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.KeyFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KeyField' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.KeyFieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GetEditedSubmissions() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.GetEditedSubmissionsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GetEditedSubmissions' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.GetEditedSubmissionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ArchiveSubmissions() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.ArchiveSubmissionsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ArchiveSubmissions' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ArchiveSubmissionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ExportOnce() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.ExportOnceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExportOnce' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ExportOnceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MoveDispatchPath() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.MoveDispatchPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MoveDispatchPath' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.MoveDispatchPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MoveDispatchFileType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.MoveDispatchFileTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MoveDispatchFileType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.MoveDispatchFileTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DetailProcessType() As Short
            Get
                Try 
                    Return CType(Me(Me.tableJob.DetailProcessTypeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DetailProcessType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.DetailProcessTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SalesforceSandbox() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SalesforceSandboxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalesforceSandbox' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SalesforceSandboxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SyncDispatchStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncDispatchStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncDispatchStatus' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncDispatchStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SyncDispatchDays() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncDispatchDaysColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncDispatchDays' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncDispatchDaysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SMSProviderID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.SMSProviderIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SMSProviderID' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SMSProviderIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SMSNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SMSNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SMSNumber' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SMSNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SMSMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SMSMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SMSMessage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SMSMessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CustomCommand() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.CustomCommandColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomCommand' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CustomCommandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UseEncryption() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseEncryptionColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseEncryption' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseEncryptionColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
