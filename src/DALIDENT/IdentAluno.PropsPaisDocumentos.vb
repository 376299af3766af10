' Maps columns of the IdentAluno active record to typed public properties. Each property reads
' through GetColumnValue and writes through SetColumnValue on the record's column store, keyed by
' an entry of Columns. Nullable integer and boolean columns appear as plain Integer or Boolean
' values that report 0 or False for a null column. Each is paired with an XML-ignored HasValue
' property that reads or changes whether that same column is null. String columns pass through
' unchanged, Nothing included. Because a value property and its HasValue partner share one column,
' setting the value always makes HasValue True, and setting HasValue False afterwards discards the
' stored value.
Option Strict Off
Imports SubSonic
Imports System.Xml.Serialization


Namespace DALIDENT
	Partial Public Class IdentAluno
		Inherits ActiveRecord(Of IdentAluno)
		
		#Region "Props"
		
		''' <summary>
		''' Serialized by XmlSerializer as an attribute named Id_NaturalidadePais. Because the
		''' getter turns null into 0, a null column is written out as 0. Reading that XML back calls
		''' the setter with 0, so the column comes back non-null.
		''' </summary>
		<XmlAttribute("Id_NaturalidadePais")> _
		Public Property Id_NaturalidadePais() As Integer
			Get
				' Read as Nullable(Of Integer) rather than Integer so that a null column can be
				' detected here instead of being converted.
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_NaturalidadePais)
				' A null column yields 0, so a 0 from this getter is ambiguous: it may be a stored
				' 0 or no value at all. Check Id_NaturalidadePaisHasValue to tell them apart.
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				' Always stores a concrete Integer, never null. For example, assigning 0 leaves
				' the column at 0 and makes Id_NaturalidadePaisHasValue return True. Clearing the
				' column has to go through the HasValue setter instead.
				SetColumnValue(Columns.Id_NaturalidadePais, value)
			End Set
		End Property
		
		''' <summary>
		''' Excluded from XML, so whether the column is null is never serialized; only the
		''' Id_NaturalidadePais attribute is.
		''' </summary>
		<XmlIgnore()> _
		Public Property Id_NaturalidadePaisHasValue() As Boolean
			Get
				' Reads the same column as Id_NaturalidadePais, so the two properties always
				' agree: this is False exactly when that getter's 0 came from a null.
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_NaturalidadePais).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				' Snapshot of the current value, used only to decide whether assigning True must
				' fill in a default.
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_NaturalidadePais)
				' Assigning False writes Nothing, which makes the column null and discards
				' whatever number it held. For example, 42 becomes null, and the value getter then
				' returns 0.
				If value = False Then
					SetColumnValue(Columns.Id_NaturalidadePais, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					' Assigning True fills a null column with 0 so that HasValue reads back True.
					' When the column already holds a value such as 42, nothing is written and 42
					' stays. The non-short-circuit And evaluates both sides, which changes nothing
					' here since neither side has side effects.
					SetColumnValue(Columns.Id_NaturalidadePais, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Plain string column with no HasValue partner. Unlike the integer properties, a null is
		''' returned as Nothing rather than replaced, and XmlSerializer leaves the attribute out
		''' when the value is Nothing.
		''' </summary>
		<XmlAttribute("Observ")> _
		Public Property Observ() As String
			Get
				Return GetColumnValue(Of String)(Columns.Observ)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Observ, value)
			End Set
		End Property
		
		''' <summary>
		''' Same pass-through pattern as Observ. Whatever string is assigned, including Nothing or
		''' an empty string, is stored as given with no trimming or checks here.
		''' </summary>
		<XmlAttribute("Telemovel")> _
		Public Property Telemovel() As String
			Get
				Return GetColumnValue(Of String)(Columns.Telemovel)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Telemovel, value)
			End Set
		End Property
		
		''' <summary>
		''' Follows the same null-to-0 rule as Id_NaturalidadePais. Its HasValue partner below is
		''' the only way to tell an unset Id_Arquivo from a stored 0.
		''' </summary>
		<XmlAttribute("Id_Arquivo")> _
		Public Property Id_Arquivo() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Arquivo)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Arquivo, value)
			End Set
		End Property
		
		''' <summary>
		''' Setter sequence example: with Id_Arquivo null, setting True stores 0, setting True again
		''' changes nothing, and setting False returns the column to null.
		''' </summary>
		<XmlIgnore()> _
		Public Property Id_ArquivoHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Arquivo).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Arquivo)
				If value = False Then
					SetColumnValue(Columns.Id_Arquivo, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_Arquivo, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Integer column read through Nullable(Of Integer): the getter yields 0 for null, and the
		''' setter never writes null.
		''' </summary>
		<XmlAttribute("Codigo_Prof_Pai")> _
		Public Property Codigo_Prof_Pai() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_Prof_Pai)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Codigo_Prof_Pai, value)
			End Set
		End Property
		
		''' <summary>
		''' Paired with Codigo_Prof_Pai on the same column. Setting this True on a column that
		''' already holds, for example, 7 keeps 7 rather than resetting it to 0.
		''' </summary>
		<XmlIgnore()> _
		Public Property Codigo_Prof_PaiHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_Prof_Pai).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_Prof_Pai)
				If value = False Then
					SetColumnValue(Columns.Codigo_Prof_Pai, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Codigo_Prof_Pai, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Same shape as Codigo_Prof_Pai but bound to its own column, Columns.Codigo_Prof_Mae, so
		''' values set on one never affect the other.
		''' </summary>
		<XmlAttribute("Codigo_Prof_Mae")> _
		Public Property Codigo_Prof_Mae() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_Prof_Mae)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Codigo_Prof_Mae, value)
			End Set
		End Property
		
		''' <summary>
		''' Order matters when combining this with Codigo_Prof_Mae. Assigning a number and then
		''' False leaves the column null, while False and then a number leaves it holding that
		''' number.
		''' </summary>
		<XmlIgnore()> _
		Public Property Codigo_Prof_MaeHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_Prof_Mae).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_Prof_Mae)
				If value = False Then
					SetColumnValue(Columns.Codigo_Prof_Mae, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Codigo_Prof_Mae, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' String column with no null substitution, so callers reading Passaporte must handle
		''' Nothing themselves.
		''' </summary>
		<XmlAttribute("Passaporte")> _
		Public Property Passaporte() As String
			Get
				Return GetColumnValue(Of String)(Columns.Passaporte)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Passaporte, value)
			End Set
		End Property
		
		''' <summary>
		''' Pass-through string like Passaporte, stored exactly as assigned.
		''' </summary>
		<XmlAttribute("Cedula")> _
		Public Property Cedula() As String
			Get
				Return GetColumnValue(Of String)(Columns.Cedula)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Cedula, value)
			End Set
		End Property
		
		''' <summary>
		''' Reported as 0 when null, so code that uses NElementosAgregado as a count sees an unset
		''' column as zero unless it checks NElementosAgregadoHasValue first.
		''' </summary>
		<XmlAttribute("NElementosAgregado")> _
		Public Property NElementosAgregado() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NElementosAgregado)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.NElementosAgregado, value)
			End Set
		End Property
		
		''' <summary>
		''' Reads the column afresh on each call rather than caching it, so it reflects any
		''' SetColumnValue made through NElementosAgregado.
		''' </summary>
		<XmlIgnore()> _
		Public Property NElementosAgregadoHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.NElementosAgregado).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NElementosAgregado)
				If value = False Then
					SetColumnValue(Columns.NElementosAgregado, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.NElementosAgregado, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Stored and exposed as Integer, so only values within Integer range can be assigned, and
		''' leading zeros are not kept.
		''' </summary>
		<XmlAttribute("NFiscal")> _
		Public Property NFiscal() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscal)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.NFiscal, value)
			End Set
		End Property
		
		''' <summary>
		''' False only when the NFiscal column is null; a stored 0 still reports True.
		''' </summary>
		<XmlIgnore()> _
		Public Property NFiscalHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscal).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscal)
				If value = False Then
					SetColumnValue(Columns.NFiscal, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.NFiscal, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Same null-to-0 rule as NFiscal, applied to the separate NFiscalPAI column.
		''' </summary>
		<XmlAttribute("NFiscalPAI")> _
		Public Property NFiscalPAI() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscalPAI)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.NFiscalPAI, value)
			End Set
		End Property
		
		''' <summary>
		''' Assigning False here nulls NFiscalPAI only; NFiscal and NFiscalMAE are separate columns
		''' and are left as they are.
		''' </summary>
		<XmlIgnore()> _
		Public Property NFiscalPAIHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscalPAI).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscalPAI)
				If value = False Then
					SetColumnValue(Columns.NFiscalPAI, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.NFiscalPAI, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Independent integer column. Reading it while null returns 0 without altering the stored
		''' null.
		''' </summary>
		<XmlAttribute("NFiscalMAE")> _
		Public Property NFiscalMAE() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscalMAE)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.NFiscalMAE, value)
			End Set
		End Property
		
		''' <summary>
		''' The getter never writes, so asking HasValue leaves a null column null; only the setter
		''' changes it.
		''' </summary>
		<XmlIgnore()> _
		Public Property NFiscalMAEHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscalMAE).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NFiscalMAE)
				If value = False Then
					SetColumnValue(Columns.NFiscalMAE, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.NFiscalMAE, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Id_Nacionalidade_Pai reads 0 when unset. Code using it as a key should check
		''' Id_Nacionalidade_PaiHasValue rather than assume 0 means absent, since 0 can also be
		''' stored.
		''' </summary>
		<XmlAttribute("Id_Nacionalidade_Pai")> _
		Public Property Id_Nacionalidade_Pai() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Nacionalidade_Pai)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Nacionalidade_Pai, value)
			End Set
		End Property
		
		''' <summary>
		''' When True is assigned to a null column, the value written is 0, so the column becomes
		''' non-null holding 0.
		''' </summary>
		<XmlIgnore()> _
		Public Property Id_Nacionalidade_PaiHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Nacionalidade_Pai).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Nacionalidade_Pai)
				If value = False Then
					SetColumnValue(Columns.Id_Nacionalidade_Pai, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_Nacionalidade_Pai, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Mirrors Id_Nacionalidade_Pai on its own column.
		''' </summary>
		<XmlAttribute("Id_Nacionalidade_Mae")> _
		Public Property Id_Nacionalidade_Mae() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Nacionalidade_Mae)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Nacionalidade_Mae, value)
			End Set
		End Property
		
		''' <summary>
		''' Check this before reading Id_Nacionalidade_Mae wherever null and 0 must be handled
		''' differently.
		''' </summary>
		<XmlIgnore()> _
		Public Property Id_Nacionalidade_MaeHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Nacionalidade_Mae).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Nacionalidade_Mae)
				If value = False Then
					SetColumnValue(Columns.Id_Nacionalidade_Mae, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_Nacionalidade_Mae, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Same conversion as the other nullable integers: a null column reads as 0.
		''' </summary>
		<XmlAttribute("Id_Freguesia_Residencia")> _
		Public Property Id_Freguesia_Residencia() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Freguesia_Residencia)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Freguesia_Residencia, value)
			End Set
		End Property
		
		''' <summary>
		''' The setter resets or keeps: False always nulls the column, while True only fills a null.
		''' </summary>
		<XmlIgnore()> _
		Public Property Id_Freguesia_ResidenciaHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Freguesia_Residencia).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Freguesia_Residencia)
				If value = False Then
					SetColumnValue(Columns.Id_Freguesia_Residencia, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_Freguesia_Residencia, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Null-to-0 integer, independent of Id_SituacaoEmp_Mae below.
		''' </summary>
		<XmlAttribute("Id_SituacaoEmp_Pai")> _
		Public Property Id_SituacaoEmp_Pai() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_SituacaoEmp_Pai)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_SituacaoEmp_Pai, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Id_SituacaoEmp_PaiHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_SituacaoEmp_Pai).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_SituacaoEmp_Pai)
				If value = False Then
					SetColumnValue(Columns.Id_SituacaoEmp_Pai, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_SituacaoEmp_Pai, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Same pattern as Id_SituacaoEmp_Pai on a different column.
		''' </summary>
		<XmlAttribute("Id_SituacaoEmp_Mae")> _
		Public Property Id_SituacaoEmp_Mae() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_SituacaoEmp_Mae)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_SituacaoEmp_Mae, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Id_SituacaoEmp_MaeHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_SituacaoEmp_Mae).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_SituacaoEmp_Mae)
				If value = False Then
					SetColumnValue(Columns.Id_SituacaoEmp_Mae, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_SituacaoEmp_Mae, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Returns 0 for a null column; assigning any Integer, 0 included, makes the column
		''' non-null.
		''' </summary>
		<XmlAttribute("Id_Naturalidade_Mae")> _
		Public Property Id_Naturalidade_Mae() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Naturalidade_Mae)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Naturalidade_Mae, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Id_Naturalidade_MaeHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Naturalidade_Mae).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Naturalidade_Mae)
				If value = False Then
					SetColumnValue(Columns.Id_Naturalidade_Mae, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_Naturalidade_Mae, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Same rules as Id_Naturalidade_Mae, on its own column.
		''' </summary>
		<XmlAttribute("Id_Naturalidade_Pai")> _
		Public Property Id_Naturalidade_Pai() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Naturalidade_Pai)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Naturalidade_Pai, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Id_Naturalidade_PaiHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Naturalidade_Pai).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Naturalidade_Pai)
				If value = False Then
					SetColumnValue(Columns.Id_Naturalidade_Pai, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_Naturalidade_Pai, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Boolean column read through Nullable(Of Boolean). A null column reads as False, so False
		''' here may mean either a stored False or no value.
		''' </summary>
		<XmlAttribute("Falecido_Pai")> _
		Public Property Falecido_Pai() As Boolean
			Get
				' Reading as nullable is what lets the null case reach the HasValue check instead
				' of being turned into False by conversion.
				Dim c As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Falecido_Pai)
				If Not c.HasValue Then
					Return False
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Boolean)
				SetColumnValue(Columns.Falecido_Pai, value)
			End Set
		End Property
		
		''' <summary>
		''' For this Boolean pair, the default written when True is assigned to a null column is
		''' False, not True. For example, null followed by Falecido_PaiHasValue = True gives
		''' Falecido_Pai = False with HasValue True.
		''' </summary>
		<XmlIgnore()> _
		Public Property Falecido_PaiHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Boolean))(Columns.Falecido_Pai).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Falecido_Pai)
				If value = False Then
					SetColumnValue(Columns.Falecido_Pai, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Falecido_Pai, False)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Mirrors Falecido_Pai: null reads as False, and assigning either True or False always
		''' stores a non-null value.
		''' </summary>
		<XmlAttribute("Falecido_Mae")> _
		Public Property Falecido_Mae() As Boolean
			Get
				Dim c As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Falecido_Mae)
				If Not c.HasValue Then
					Return False
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Boolean)
				SetColumnValue(Columns.Falecido_Mae, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Falecido_MaeHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Boolean))(Columns.Falecido_Mae).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				' Same rules as Falecido_PaiHasValue: False nulls the column, and True on a null
				' column stores False.
				Dim tempValue As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Falecido_Mae)
				If value = False Then
					SetColumnValue(Columns.Falecido_Mae, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Falecido_Mae, False)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Integer column returning 0 when null, like the other nullable integers.
		''' </summary>
		<XmlAttribute("SubsidioEntidade")> _
		Public Property SubsidioEntidade() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.SubsidioEntidade)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.SubsidioEntidade, value)
			End Set
		End Property
		
		''' <summary>
		''' Shares its column with SubsidioEntidade, so clearing it here makes SubsidioEntidade read
		''' 0.
		''' </summary>
		<XmlIgnore()> _
		Public Property SubsidioEntidadeHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.SubsidioEntidade).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.SubsidioEntidade)
				If value = False Then
					SetColumnValue(Columns.SubsidioEntidade, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.SubsidioEntidade, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Stored as a string, unlike SubsidioEntidade, so Nothing and an empty string stay
		''' distinct and no 0 substitution happens.
		''' </summary>
		<XmlAttribute("SubsidioNumero")> _
		Public Property SubsidioNumero() As String
			Get
				Return GetColumnValue(Of String)(Columns.SubsidioNumero)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.SubsidioNumero, value)
			End Set
		End Property
		
		''' <summary>
		''' String column with no format checks here; whatever is assigned is what SetColumnValue
		''' receives.
		''' </summary>
		<XmlAttribute("Nib")> _
		Public Property Nib() As String
			Get
				Return GetColumnValue(Of String)(Columns.Nib)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Nib, value)
			End Set
		End Property
		
		''' <summary>
		''' The string is stored as given, with no checks in this setter.
		''' </summary>
		<XmlAttribute("Email_Pai")> _
		Public Property Email_Pai() As String
			Get
				Return GetColumnValue(Of String)(Columns.Email_Pai)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Email_Pai, value)
			End Set
		End Property
		
		<XmlAttribute("Email_Mae")> _
		Public Property Email_Mae() As String
			Get
				Return GetColumnValue(Of String)(Columns.Email_Mae)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Email_Mae, value)
			End Set
		End Property
		
		''' <summary>
		''' String columns like this one have no HasValue partner, so test for Nothing directly.
		''' </summary>
		<XmlAttribute("Telemovel_Pai")> _
		Public Property Telemovel_Pai() As String
			Get
				Return GetColumnValue(Of String)(Columns.Telemovel_Pai)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Telemovel_Pai, value)
			End Set
		End Property
		
		<XmlAttribute("Telemovel_Mae")> _
		Public Property Telemovel_Mae() As String
			Get
				Return GetColumnValue(Of String)(Columns.Telemovel_Mae)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Telemovel_Mae, value)
			End Set
		End Property
		
		''' <summary>
		''' Null becomes 0, as with the other integer identifiers.
		''' </summary>
		<XmlAttribute("Id_TipoDocIdent")> _
		Public Property Id_TipoDocIdent() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_TipoDocIdent)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_TipoDocIdent, value)
			End Set
		End Property
		
		''' <summary>
		''' Setting False after a value was assigned to Id_TipoDocIdent nulls the column again.
		''' </summary>
		<XmlIgnore()> _
		Public Property Id_TipoDocIdentHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_TipoDocIdent).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_TipoDocIdent)
				If value = False Then
					SetColumnValue(Columns.Id_TipoDocIdent, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Id_TipoDocIdent, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Held as a string, so unlike NumeroProcesso it may contain non-digit characters and keeps
		''' leading zeros.
		''' </summary>
		<XmlAttribute("NArquivoMorto")> _
		Public Property NArquivoMorto() As String
			Get
				Return GetColumnValue(Of String)(Columns.NArquivoMorto)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.NArquivoMorto, value)
			End Set
		End Property
		
		''' <summary>
		''' Pass-through string with no HasValue partner.
		''' </summary>
		<XmlAttribute("OutroDocIdent")> _
		Public Property OutroDocIdent() As String
			Get
				Return GetColumnValue(Of String)(Columns.OutroDocIdent)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.OutroDocIdent, value)
			End Set
		End Property
		
		''' <summary>
		''' Integer column; a null column reads as 0.
		''' </summary>
		<XmlAttribute("NumeroProcesso")> _
		Public Property NumeroProcesso() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroProcesso)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.NumeroProcesso, value)
			End Set
		End Property
		
		''' <summary>
		''' Distinguishes an unset NumeroProcesso from a stored 0.
		''' </summary>
		<XmlIgnore()> _
		Public Property NumeroProcessoHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroProcesso).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroProcesso)
				If value = False Then
					SetColumnValue(Columns.NumeroProcesso, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.NumeroProcesso, 0)
				End If
			End Set
		End Property
		
		''' <summary>
		''' The last nullable integer pair, which behaves the same as Id_NaturalidadePais and its
		''' HasValue partner.
		''' </summary>
		<XmlAttribute("Fk_Escola")> _
		Public Property Fk_Escola() As Integer
			Get
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Escola, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_EscolaHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				' With Fk_Escola at 5, assigning True leaves 5; with Fk_Escola null, assigning
				' True stores 0.
				Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
				If value = False Then
					SetColumnValue(Columns.Fk_Escola, Nothing)
				ElseIf value And Not tempValue.HasValue Then
					SetColumnValue(Columns.Fk_Escola, 0)
				End If
			End Set
		End Property
		
		#End Region
		
	End Class
End Namespace
