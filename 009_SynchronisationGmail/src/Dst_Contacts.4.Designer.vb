Partial Public Class Dst_Contacts
    Inherits Global.System.Data.DataSet

    Partial Public Class CONTACTRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT.IdContactColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tableCONTACT.IdContactColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property CodeContact() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.CodeContactColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CodeContact' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.CodeContactColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Nom() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.NomColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.NomColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Prenom() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.PrenomColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prenom' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.PrenomColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Titre() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TitreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Titre' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.TitreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Societe() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.SocieteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Societe' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.SocieteColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Affiche_Comme() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Affiche_CommeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Affiche_Comme' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Affiche_CommeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property PageWeb() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.PageWebColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PageWeb' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.PageWebColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Adresse_IM() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Adresse_IMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Adresse_IM' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Adresse_IMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Image() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.ImageColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Image' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Byte())
                Me(Me.tableCONTACT.ImageColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Notes() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.NotesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Notes' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.NotesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Chiffre_Affaire() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Chiffre_AffaireColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Chiffre_Affaire' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableCONTACT.Chiffre_AffaireColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property SIREN() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.SIRENColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SIREN' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.SIRENColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property SIRET() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.SIRETColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SIRET' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.SIRETColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property NumTVA() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.NumTVAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NumTVA' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.NumTVAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Fonction() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.FonctionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Fonction' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.FonctionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Service() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.ServiceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Service' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.ServiceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Bureau() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.BureauColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.BureauColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Poste() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.PosteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Poste' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.PosteColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Bureau() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_BureauColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_BureauColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Bureau_2() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_Bureau_2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Bureau_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_Bureau_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Telecopie() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_TelecopieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Telecopie' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_TelecopieColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Telecopie_2() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_Telecopie_2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Telecopie_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_Telecopie_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Domicile() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_DomicileColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_DomicileColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Domicile_2() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_Domicile_2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Domicile_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_Domicile_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Mobile() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_MobileColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Mobile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_MobileColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Mobile_2() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_Mobile_2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Mobile_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_Mobile_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Tel_Principal() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Tel_PrincipalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Tel_Principal' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Tel_PrincipalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeTel_1() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TypeTel_1Column), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_1' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Short)
                Me(Me.tableCONTACT.TypeTel_1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeTel_2() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TypeTel_2Column), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Short)
                Me(Me.tableCONTACT.TypeTel_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeTel_3() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TypeTel_3Column), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_3' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Short)
                Me(Me.tableCONTACT.TypeTel_3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeTel_4() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TypeTel_4Column), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeTel_4' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Short)
                Me(Me.tableCONTACT.TypeTel_4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeAdresse() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TypeAdresseColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeAdresse' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Short)
                Me(Me.tableCONTACT.TypeAdresseColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property TypeMail() As Short
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.TypeMailColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TypeMail' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As Short)
                Me(Me.tableCONTACT.TypeMailColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Mail_1() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Mail_1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail_1' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Mail_1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Mail_2() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Mail_2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail_2' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Mail_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Mail_3() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Mail_3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail_3' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Mail_3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Rue_Bureau() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Rue_BureauColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Rue_Bureau' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Rue_BureauColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Rue_Domicile() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT.Rue_DomicileColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Rue_Domicile' dans la table 'CONTACT' est DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableCONTACT.Rue_DomicileColumn) = value
            End Set
        End Property

    End Class

End Class
