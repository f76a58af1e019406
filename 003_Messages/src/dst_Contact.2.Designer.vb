Option Strict Off
Option Explicit On

Partial Public Class dst_Contact
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CONTACTRow
        Inherits Global.System.Data.DataRow
        
        Private tableCONTACT As CONTACTDataTable
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Telecopie() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_TelecopieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Telecopie' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_TelecopieColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Telecopie_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_Telecopie_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Telecopie_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_Telecopie_2Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Domicile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_DomicileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_DomicileColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Domicile_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_Domicile_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Domicile_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_Domicile_2Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Mobile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_MobileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Mobile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_MobileColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Mobile_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_Mobile_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Mobile_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_Mobile_2Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Tel_Principal() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_PrincipalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Principal' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_PrincipalColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TypeTel_1() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TypeTel_1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_1' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TypeTel_1Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TypeTel_2() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TypeTel_2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TypeTel_2Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TypeTel_3() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TypeTel_3Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_3' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TypeTel_3Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TypeTel_4() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TypeTel_4Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_4' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TypeTel_4Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TypeAdresse() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TypeAdresseColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeAdresse' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TypeAdresseColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TypeMail() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TypeMailColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeMail' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TypeMailColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Mail_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Mail_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail_1' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Mail_1Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Mail_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Mail_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Mail_2Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Mail_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Mail_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail_3' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Mail_3Column) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Rue_Bureau() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Rue_BureauColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Rue_Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Rue_BureauColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Rue_Domicile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Rue_DomicileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Rue_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Rue_DomicileColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Rue_Autre() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Rue_AutreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Rue_Autre' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Rue_AutreColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CP_Bureau() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.CP_BureauColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CP_Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.CP_BureauColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CP_Domicile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.CP_DomicileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CP_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.CP_DomicileColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CP_Autre() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.CP_AutreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CP_Autre' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.CP_AutreColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Ville_Bureau() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Ville_BureauColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Ville_Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Ville_BureauColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Ville_Domicile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Ville_DomicileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Ville_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Ville_DomicileColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Ville_Autre() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Ville_AutreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Ville_Autre' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Ville_AutreColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Type_AdressePostale() As Short
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Type_AdressePostaleColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Type_AdressePostale' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Type_AdressePostaleColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Dept_Bureau() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Dept_BureauColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Dept_Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Dept_BureauColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Dept_Domicile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Dept_DomicileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Dept_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Dept_DomicileColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Dept_Autre() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Dept_AutreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Dept_Autre' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Dept_AutreColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Archive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.ArchiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Archive' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.ArchiveColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DateModif() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.DateModifColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DateModif' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.DateModifColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property OutlookId() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.OutlookIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookId' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.OutlookIdColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ModificationOutlook() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.ModificationOutlookColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ModificationOutlook' dans la table 'CONTACT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.ModificationOutlookColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Categories() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.CategoriesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Categories' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.CategoriesColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NomDossierContact() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.NomDossierContactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NomDossierContact' dans la table 'CONTACT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.NomDossierContactColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ContactPrive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.ContactPriveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ContactPrive' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.ContactPriveColumn) = value
            End Set
        End Property
         
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LoginCreateur() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.LoginCreateurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LoginCreateur' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.LoginCreateurColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
