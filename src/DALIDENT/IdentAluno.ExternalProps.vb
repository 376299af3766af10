' Exposes extra columns of the IdentAluno record as typed properties, each reading and writing its
' column through the inherited ActiveRecord GetColumnValue and SetColumnValue calls, keyed by a
' Columns entry. Nullable Boolean, DateTime and Integer columns are read as Nullable(Of T) and
' turned into a fixed default when null: False, 1 January 1900, or 0. Each such column has a
' companion HasValue property, the only way here to tell a null column from one that really holds
' that default. Setting HasValue to False writes null, while setting it to True stores the default
' only if the column is currently null. String columns pass straight through with no default and
' no companion.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports GalmelioMais.Core
Imports System.Data.Common
Imports System.Xml.Serialization

Namespace DALIDENT
    Partial Public Class IdentAluno
        Inherits ActiveRecord(Of IdentAluno)

#Region " EXTERNAL PROPERTIES"

        ''' <summary>
        ''' Boolean column surfaced as a plain Boolean, so a null column and a stored False both
        ''' read as False here. Only BoletimVacinasActualizadoHasValue tells them apart.
        ''' </summary>
        <XmlAttribute("BoletimVacinasActualizado")> _
        Public Property BoletimVacinasActualizado() As Boolean

            Get

                ' Reading through Nullable(Of Boolean) lets a null column be detected here rather
                ' than handed to the caller as-is.
                Dim v As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.BoletimVacinasActualizado)
                ' A null column becomes False. For example, a new record whose column was never
                ' set reads False, exactly as if False had been saved.
                If Not v.HasValue Then Return False

                Return v.Value
            End Get
            Set(ByVal value As Boolean)
                ' The setter always stores a concrete True or False, so afterwards
                ' BoletimVacinasActualizadoHasValue reads True. Writing null is only possible
                ' through that companion property.
                SetColumnValue(Columns.BoletimVacinasActualizado, value)
            End Set
        End Property
        ''' <summary>
        ''' The companion is marked XmlIgnore, so XML serialization emits only the value property. A
        ''' null column is written out as False and, when read back through the setter, becomes a
        ''' stored False.
        ''' </summary>
        <XmlIgnore()> _
        Public Property BoletimVacinasActualizadoHasValue() As Boolean
            Get
                ' True whenever the column holds any value, including False. False only when the
                ' column is null.
                Return Not GetColumnValue(Of Nullable(Of Boolean))(Columns.BoletimVacinasActualizado) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' The current value is read first so that a True request can leave an existing
                ' value untouched instead of overwriting it.
                Dim v As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.BoletimVacinasActualizado)
                If Not value Then
                    ' Setting HasValue to False clears the column to null whatever it held, so a
                    ' stored True is lost.
                    SetColumnValue(Columns.BoletimVacinasActualizado, Nothing)
                Else
                    ' Only reached with value True, so the test depends on v alone. A null column
                    ' gets False, while a column already holding True stays True.
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.BoletimVacinasActualizado, False)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Date column with 1 January 1900 standing in for null. Because the getter never returns
        ''' null, a null date compares as earlier than any real date a caller checks it against.
        ''' </summary>
        <XmlAttribute("DataProximaVacina")> _
        Public Property DataProximaVacina() As System.DateTime

            Get

                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataProximaVacina)
                ' Example: a null column returns 1900-01-01. A column explicitly set to 1900-01-01
                ' returns the same value, and only DataProximaVacinaHasValue differs between the
                ' two.
                If Not v.HasValue Then Return New DateTime(1900, 1, 1)

                Return v.Value
            End Get
            Set(ByVal value As System.DateTime)
                ' Any date assigned here, including 1900-01-01 itself, makes the column non-null.
                SetColumnValue(Columns.DataProximaVacina, value)
            End Set
        End Property
        ''' <summary>
        ''' Presence flag for DataProximaVacina, excluded from XML like the other HasValue
        ''' properties.
        ''' </summary>
        <XmlIgnore()> _
        Public Property DataProximaVacinaHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.DataProximaVacina) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataProximaVacina)
                ' Clearing to null is unconditional. Switching HasValue from True to False
                ' discards whatever date was stored.
                If Not value Then
                    SetColumnValue(Columns.DataProximaVacina, Nothing)
                Else
                    If value And v Is Nothing Then
                        ' The date filled in matches the getter's null default. DataProximaVacina
                        ' therefore reads 1900-01-01 both before and after HasValue is switched to
                        ' True; only the stored state changes from null to a real value.
                        SetColumnValue(Columns.DataProximaVacina, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same null-to-1900-01-01 mapping as DataProximaVacina, applied to its own column. The two
        ''' dates are independent, and setting one never touches the other.
        ''' </summary>
        <XmlAttribute("ValidadeDocIdent")> _
        Public Property ValidadeDocIdent() As System.DateTime

            Get

                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ValidadeDocIdent)
                If Not v.HasValue Then Return New DateTime(1900, 1, 1)

                Return v.Value
            End Get
            Set(ByVal value As System.DateTime)
                SetColumnValue(Columns.ValidadeDocIdent, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property ValidadeDocIdentHasValue() As Boolean
            Get
                ' Compares the nullable read against Nothing, so any stored date, even 1900-01-01,
                ' counts as present.
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.ValidadeDocIdent) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ValidadeDocIdent)
                If Not value Then
                    SetColumnValue(Columns.ValidadeDocIdent, Nothing)
                Else
                    If value And v Is Nothing Then
                        ' Only a null column is filled. An existing validity date survives a
                        ' HasValue True assignment unchanged.
                        SetColumnValue(Columns.ValidadeDocIdent, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' String columns have no substitution and no HasValue companion. The getter returns
        ''' exactly what GetColumnValue(Of String) yields for the column.
        ''' </summary>
        <XmlAttribute("EntidadeEmpregadoraPai")> _
        Public Property EntidadeEmpregadoraPai() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.EntidadeEmpregadoraPai)

            End Get
            Set(ByVal value As System.String)
                ' The value goes to SetColumnValue as given. No trimming, length check or format
                ' check happens in this accessor.
                SetColumnValue(Columns.EntidadeEmpregadoraPai, value)
            End Set
        End Property
        <XmlAttribute("EntidadeEmpregadoraMae")> _
        Public Property EntidadeEmpregadoraMae() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.EntidadeEmpregadoraMae)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.EntidadeEmpregadoraMae, value)
            End Set
        End Property
        ''' <summary>
        ''' Stored verbatim as a string; nothing here checks its structure or its relation to
        ''' Swift_Bic.
        ''' </summary>
        <XmlAttribute("Iban")> _
        Public Property Iban() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.Iban)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.Iban, value)
            End Set
        End Property
        ''' <summary>
        ''' Independent of Iban. Each of the two columns is written only by its own setter.
        ''' </summary>
        <XmlAttribute("Swift_Bic")> _
        Public Property Swift_Bic() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.Swift_Bic)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.Swift_Bic, value)
            End Set
        End Property
        ''' <summary>
        ''' Integer column read as Nullable(Of Integer) with 0 returned for null. A caller cannot
        ''' tell an unset column from a stored 0 without Id_Freguesia_Residencia_AntigaHasValue.
        ''' </summary>
        <XmlAttribute("Id_Freguesia_Residencia_Antiga")> _
        Public Property Id_Freguesia_Residencia_Antiga() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Freguesia_Residencia_Antiga)
                ' Example: a null column yields 0, and so does a column holding 0.
                ' Id_Freguesia_Residencia_AntigaHasValue reads False for the first and True for
                ' the second.
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                ' Assigning any Integer, 0 included, leaves the column non-null.
                SetColumnValue(Columns.Id_Freguesia_Residencia_Antiga, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Id_Freguesia_Residencia_AntigaHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Freguesia_Residencia_Antiga) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Freguesia_Residencia_Antiga)
                If Not value Then
                    ' Writes null, which the getter will then report as 0.
                    SetColumnValue(Columns.Id_Freguesia_Residencia_Antiga, Nothing)
                Else
                    If value And v Is Nothing Then
                        ' Fills a null column with 0, the same number the getter already reported.
                        ' Existing non-null values are kept.
                        SetColumnValue(Columns.Id_Freguesia_Residencia_Antiga, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Fk_Provincia, Fk_Municipio and Fk_Comuna are three separate Integer columns with 0 for
        ''' null. None of their setters touches the others, so changing Fk_Provincia leaves a
        ''' previously stored Fk_Municipio and Fk_Comuna in place.
        ''' </summary>
        <XmlAttribute("Fk_Provincia")> _
        Public Property Fk_Provincia() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Provincia)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Provincia, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ProvinciaHasValue() As Boolean
            Get
                ' True whenever Fk_Provincia holds any Integer, including 0.
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Provincia) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Provincia)
                If Not value Then
                    ' Clearing to null does not cascade to Fk_Municipio or Fk_Comuna.
                    SetColumnValue(Columns.Fk_Provincia, Nothing)
                Else
                    If value And v Is Nothing Then
                        ' A 0 written here reads back through Fk_Provincia exactly as a null
                        ' would. Only Fk_ProvinciaHasValue shows that a value is now stored.
                        SetColumnValue(Columns.Fk_Provincia, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same 0-for-null mapping as Fk_Provincia, on its own column.
        ''' </summary>
        <XmlAttribute("Fk_Municipio")> _
        Public Property Fk_Municipio() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Municipio)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Municipio, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MunicipioHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Municipio) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Municipio)
                If Not value Then
                    SetColumnValue(Columns.Fk_Municipio, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_Municipio, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same 0-for-null mapping. This column is read and written independently of Fk_Provincia
        ''' and Fk_Municipio.
        ''' </summary>
        <XmlAttribute("Fk_Comuna")> _
        Public Property Fk_Comuna() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Comuna)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Comuna, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ComunaHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Comuna) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Comuna)
                If Not value Then
                    SetColumnValue(Columns.Fk_Comuna, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_Comuna, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Fk_ProvinciaResidencia, Fk_MunicipioResidencia and Fk_ComunaResidencia repeat the
        ''' Fk_Provincia, Fk_Municipio and Fk_Comuna pattern on distinct columns. Nothing here
        ''' copies values between the two groups.
        ''' </summary>
        <XmlAttribute("Fk_ProvinciaResidencia")> _
        Public Property Fk_ProvinciaResidencia() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaResidencia)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_ProvinciaResidencia, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ProvinciaResidenciaHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaResidencia) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' Reading first lets a True request keep an existing province id rather than
                ' resetting it to 0.
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaResidencia)
                If Not value Then
                    SetColumnValue(Columns.Fk_ProvinciaResidencia, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_ProvinciaResidencia, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' 0 stands in for null. Independent of Fk_ProvinciaResidencia and Fk_ComunaResidencia.
        ''' </summary>
        <XmlAttribute("Fk_MunicipioResidencia")> _
        Public Property Fk_MunicipioResidencia() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioResidencia)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_MunicipioResidencia, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MunicipioResidenciaHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioResidencia) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioResidencia)
                If Not value Then
                    SetColumnValue(Columns.Fk_MunicipioResidencia, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_MunicipioResidencia, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Last column of the residence group, with the same 0 default and HasValue companion.
        ''' </summary>
        <XmlAttribute("Fk_ComunaResidencia")> _
        Public Property Fk_ComunaResidencia() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaResidencia)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_ComunaResidencia, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ComunaResidenciaHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaResidencia) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaResidencia)
                If Not value Then
                    SetColumnValue(Columns.Fk_ComunaResidencia, Nothing)
                Else
                    If value And v Is Nothing Then
                        ' Example: the column is null and HasValue is set True, so 0 is stored.
                        ' Setting HasValue True again keeps that 0, and a later assignment of 15
                        ' through Fk_ComunaResidencia replaces it.
                        SetColumnValue(Columns.Fk_ComunaResidencia, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Plain string column. Nothing here derives it from, or keeps it in step with, any other
        ''' name column.
        ''' </summary>
        <XmlAttribute("NomeAbreviado")> _
        Public Property NomeAbreviado() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.NomeAbreviado)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.NomeAbreviado, value)
            End Set
        End Property
        ''' <summary>
        ''' NumIDAngola, NumIDAngolaPai and NumIDAngolaMae are three unrelated string columns.
        ''' Setting one leaves the other two as they were.
        ''' </summary>
        <XmlAttribute("NumIDAngola")> _
        Public Property NumIDAngola() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.NumIDAngola)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.NumIDAngola, value)
            End Set
        End Property
        ''' <summary>
        ''' Plain string column, stored as given.
        ''' </summary>
        <XmlAttribute("Residencia2")> _
        Public Property Residencia2() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.Residencia2)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.Residencia2, value)
            End Set
        End Property
        <XmlAttribute("NumIDAngolaPai")> _
        Public Property NumIDAngolaPai() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.NumIDAngolaPai)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.NumIDAngolaPai, value)
            End Set
        End Property
        <XmlAttribute("NumIDAngolaMae")> _
        Public Property NumIDAngolaMae() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.NumIDAngolaMae)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.NumIDAngolaMae, value)
            End Set
        End Property
        ''' <summary>
        ''' Record timestamps use the same 1900-01-01 default as the other dates. Nothing in these
        ''' accessors stamps them with the current time; each changes only when its setter, its
        ''' HasValue companion, or code outside these accessors writes it.
        ''' </summary>
        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As System.DateTime

            Get

                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                ' A record whose creation time was never stored reports 1900-01-01, not null.
                If Not v.HasValue Then Return New DateTime(1900, 1, 1)

                Return v.Value
            End Get
            Set(ByVal value As System.DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                ' Use this rather than comparing CreatedOn to 1900-01-01, since a stored
                ' 1900-01-01 also reads that way.
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Plain string column paired with CreatedOn. Setting one does not set the other.
        ''' </summary>
        <XmlAttribute("CreatedBy")> _
        Public Property CreatedBy() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CreatedBy)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CreatedBy, value)
            End Set
        End Property
        ''' <summary>
        ''' Same default and presence rules as CreatedOn, on its own column.
        ''' </summary>
        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As System.DateTime

            Get

                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not v.HasValue Then Return New DateTime(1900, 1, 1)

                Return v.Value
            End Get
            Set(ByVal value As System.DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' Reading first keeps an existing modification time when HasValue is set True.
                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Stored as given. Not tied to ModifiedOn by this code.
        ''' </summary>
        <XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.ModifiedBy)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.ModifiedBy, value)
            End Set
        End Property
        ''' <summary>
        ''' A null deletion time reads as 1900-01-01. Only DeletedOnHasValue separates a record with
        ''' no deletion time from one whose stored deletion time is that date.
        ''' </summary>
        <XmlAttribute("DeletedOn")> _
        Public Property DeletedOn() As System.DateTime

            Get

                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DeletedOn)
                If Not v.HasValue Then Return New DateTime(1900, 1, 1)

                Return v.Value
            End Get
            Set(ByVal value As System.DateTime)
                SetColumnValue(Columns.DeletedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property DeletedOnHasValue() As Boolean
            Get
                ' True once any deletion date has been stored, including the 1900-01-01 placed by
                ' setting this property True on a null column.
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.DeletedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DeletedOn)
                If Not value Then
                    ' Setting False clears the deletion date back to null. DeletedBy is left as it
                    ' was.
                    SetColumnValue(Columns.DeletedOn, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.DeletedOn, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' String companion to DeletedOn. Neither accessor writes the other column.
        ''' </summary>
        <XmlAttribute("DeletedBy")> _
        Public Property DeletedBy() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.DeletedBy)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.DeletedBy, value)
            End Set
        End Property
        ''' <summary>
        ''' Plain string column with no default substitution.
        ''' </summary>
        <XmlAttribute("ApelidoDoAluno")> _
        Public Property ApelidoDoAluno() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.ApelidoDoAluno)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.ApelidoDoAluno, value)
            End Set
        End Property
        ''' <summary>
        ''' MoradaPai and MoradaMae are parallel columns for the two parents, each read and written
        ''' on its own.
        ''' </summary>
        <XmlAttribute("MoradaPai")> _
        Public Property MoradaPai() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.MoradaPai)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.MoradaPai, value)
            End Set
        End Property
        <XmlAttribute("MoradaMae")> _
        Public Property MoradaMae() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.MoradaMae)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.MoradaMae, value)
            End Set
        End Property
        ''' <summary>
        ''' CP4Pai, CP3Pai and CPLocalidadePai, with their Mae counterparts, are six separate string
        ''' columns. Nothing here joins them into one value or checks their lengths.
        ''' </summary>
        <XmlAttribute("CP4Pai")> _
        Public Property CP4Pai() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CP4Pai)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CP4Pai, value)
            End Set
        End Property
        <XmlAttribute("CP4Mae")> _
        Public Property CP4Mae() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CP4Mae)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CP4Mae, value)
            End Set
        End Property
        ''' <summary>
        ''' Stored verbatim. No link to CP4Pai or CPLocalidadePai is enforced in this accessor.
        ''' </summary>
        <XmlAttribute("CP3Pai")> _
        Public Property CP3Pai() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CP3Pai)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CP3Pai, value)
            End Set
        End Property
        <XmlAttribute("CP3Mae")> _
        Public Property CP3Mae() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CP3Mae)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CP3Mae, value)
            End Set
        End Property
        ''' <summary>
        ''' Last piece of the parent's postal data, held in its own column.
        ''' </summary>
        <XmlAttribute("CPLocalidadePai")> _
        Public Property CPLocalidadePai() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CPLocalidadePai)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CPLocalidadePai, value)
            End Set
        End Property
        <XmlAttribute("CPLocalidadeMae")> _
        Public Property CPLocalidadeMae() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.CPLocalidadeMae)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.CPLocalidadeMae, value)
            End Set
        End Property
        ''' <summary>
        ''' Plain string column, returned and stored without change.
        ''' </summary>
        <XmlAttribute("NumSigo")> _
        Public Property NumSigo() As System.String

            Get

                Return GetColumnValue(Of String)(Columns.NumSigo)

            End Get
            Set(ByVal value As System.String)
                SetColumnValue(Columns.NumSigo, value)
            End Set
        End Property
        ''' <summary>
        ''' Fk_ProvinciaPai, Fk_ProvinciaMae, Fk_MunicipioPai and Fk_MunicipioMae follow the same
        ''' Integer pattern, with 0 for null and a HasValue companion each. Each is independent of
        ''' the student's own province and municipality columns.
        ''' </summary>
        <XmlAttribute("Fk_ProvinciaPai")> _
        Public Property Fk_ProvinciaPai() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaPai)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_ProvinciaPai, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ProvinciaPaiHasValue() As Boolean
            Get
                ' Distinguishes a stored 0 from null for Fk_ProvinciaPai.
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaPai) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaPai)
                If Not value Then
                    SetColumnValue(Columns.Fk_ProvinciaPai, Nothing)
                Else
                    ' With value True this test reduces to v being null, so only an unset column
                    ' is filled with 0.
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_ProvinciaPai, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Mother's province column, handled exactly like Fk_ProvinciaPai but stored separately.
        ''' </summary>
        <XmlAttribute("Fk_ProvinciaMae")> _
        Public Property Fk_ProvinciaMae() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaMae)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_ProvinciaMae, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ProvinciaMaeHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaMae) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProvinciaMae)
                If Not value Then
                    SetColumnValue(Columns.Fk_ProvinciaMae, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_ProvinciaMae, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Father's municipality column. Changing Fk_ProvinciaPai does not reset it.
        ''' </summary>
        <XmlAttribute("Fk_MunicipioPai")> _
        Public Property Fk_MunicipioPai() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioPai)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_MunicipioPai, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MunicipioPaiHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioPai) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' Reading before writing lets a True request keep an existing municipality id
                ' rather than overwriting it with 0.
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioPai)
                If Not value Then
                    SetColumnValue(Columns.Fk_MunicipioPai, Nothing)
                Else
                    If value And v Is Nothing Then
                        SetColumnValue(Columns.Fk_MunicipioPai, 0)
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Mother's municipality column, with 0 returned for null like the other foreign-key
        ''' columns.
        ''' </summary>
        <XmlAttribute("Fk_MunicipioMae")> _
        Public Property Fk_MunicipioMae() As Integer

            Get

                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioMae)
                If Not v.HasValue Then Return 0

                Return v.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_MunicipioMae, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MunicipioMaeHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioMae) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim v As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MunicipioMae)
                If Not value Then
                    ' Writes null. Fk_MunicipioMae will then read 0 and Fk_MunicipioMaeHasValue
                    ' will read False.
                    SetColumnValue(Columns.Fk_MunicipioMae, Nothing)
                Else
                    If value And v Is Nothing Then
                        ' Stores 0 only when the column was null, matching what the getter already
                        ' returned.
                        SetColumnValue(Columns.Fk_MunicipioMae, 0)
                    End If
                End If
            End Set
        End Property

#End Region

    End Class
End Namespace
