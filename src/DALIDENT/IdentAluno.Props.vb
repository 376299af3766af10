' Exposes each column of the IdentAluno record as a typed property on top of SubSonic's
' ActiveRecord column store: every getter goes through GetColumnValue and every setter through
' SetColumnValue, so the base class holds the only copy of the data. String columns pass straight
' through, and Pk_IdentAluno is read as a plain Integer. Every other Integer, Boolean and DateTime
' column is read as a nullable and collapsed to a fixed default when empty (0, False or
' 1900-01-01). Each of these also gets an XmlIgnore companion named ...HasValue that reports or
' changes whether the column holds a value at all. CreateQuery supplies a fresh query over Schema
' for lookups.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace DALIDENT
    Partial Public Class IdentAluno
        Inherits ActiveRecord(Of IdentAluno)

#Region "Default Settings"
        ''' <summary>
        ''' Builds a new Query over Schema on every call and caches nothing on the class, so
        ''' conditions one caller adds to its query never reach another caller's query.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"
        ''' <summary>
        ''' Read and written as a non-nullable Integer, with no fallback branch and no HasValue
        ''' companion, unlike every other Integer column here; how an empty column converts is left
        ''' entirely to GetColumnValue.
        ''' </summary>
        <XmlAttribute("Pk_IdentAluno")> _
        Public Property Pk_IdentAluno() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_IdentAluno)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_IdentAluno, value)
            End Set
        End Property

        ''' <summary>
        ''' String columns need no default branch: the value comes back from GetColumnValue as
        ''' stored, and whatever string the caller assigns, an empty one included, is written
        ''' without trimming or validation.
        ''' </summary>
        <XmlAttribute("Nome")> _
        Public Property Nome() As String
            Get
                Return GetColumnValue(Of String)(Columns.Nome)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Nome, value)
            End Set
        End Property

        ''' <summary>
        ''' Pai and Mae follow the same pass-through pattern as Nome. Any length or format check
        ''' would have to go in the setter, because nothing else in this region touches the value
        ''' before SetColumnValue.
        ''' </summary>
        <XmlAttribute("Pai")> _
        Public Property Pai() As String
            Get
                Return GetColumnValue(Of String)(Columns.Pai)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Pai, value)
            End Set
        End Property


        <XmlAttribute("Mae")> _
        Public Property Mae() As String
            Get
                Return GetColumnValue(Of String)(Columns.Mae)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Mae, value)
            End Set
        End Property

        ''' <summary>
        ''' Sexo is held as a free string, and the setter does not restrict it to any set of codes,
        ''' so any value the caller supplies reaches the column.
        ''' </summary>
        <XmlAttribute("Sexo")> _
        Public Property Sexo() As String
            Get
                Return GetColumnValue(Of String)(Columns.Sexo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Sexo, value)
            End Set
        End Property

        ''' <summary>
        ''' The getter cannot return an empty date, so an empty column shows up as 1900-01-01.
        ''' Callers that must tell a real 1 January 1900 from a missing date check
        ''' NascimentoHasValue instead of comparing against the default.
        ''' </summary>
        <XmlAttribute("Nascimento")> _
        Public Property Nascimento() As DateTime
            Get
                Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.Nascimento)
                ' Example: an empty column gives a result with no value, and the property returns
                ' 1900-01-01 00:00:00 with DateTimeKind.Unspecified; a stored 2005-03-10 skips
                ' this branch and is returned as read.
                If result.HasValue = False Then
                    Dim resultDefault As DateTime = New DateTime(1900, 1, 1)
                    Return resultDefault
                Else
                    ' result is a DateTime? returned from a DateTime property, and VB converts it
                    ' to its underlying value. That conversion succeeds because this branch runs
                    ' only when HasValue is True; moving the Return outside the If would make an
                    ' empty column throw on conversion.
                    Return result
                End If
            End Get
            Set(ByVal value As DateTime)
                ' The setter always writes a real date, so there is no way to empty the column
                ' through Nascimento; that takes assigning False to NascimentoHasValue.
                SetColumnValue(Columns.Nascimento, value)
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of serialization, which carries only Nascimento. An empty
        ''' column is therefore written out as the 1900-01-01 default, and deserializing that XML
        ''' sets the column to that date rather than leaving it empty.
        ''' </summary>
        <XmlIgnore()> _
        Public Property NascimentoHasValue() As Boolean
            Get
                ' Reads the column again rather than going through Nascimento, because Nascimento
                ' has already replaced an empty value with the default and cannot report
                ' emptiness.
                If GetColumnValue(Of DateTime?)(Columns.Nascimento).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The current column value decides whether a True assignment needs to write a
                ' default.
                Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.Nascimento)
                ' Assigning False clears the column whatever it held, so a previously stored date
                ' is lost; assigning True never overwrites an existing date.
                If value = False Then
                    SetColumnValue(Columns.Nascimento, Nothing)
                ElseIf value And current.HasValue = False Then
                    ' Reached only when True is assigned to an empty column. The column gets the
                    ' same 1900-01-01 the getter would have reported, so Nascimento reads the same
                    ' before and after.
                    SetColumnValue(Columns.Nascimento, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Bi uses 0 as its empty-column default, so a stored 0 and an empty column look identical
        ''' through this property; BiHasValue is the only way to tell them apart.
        ''' </summary>
        <XmlAttribute("Bi")> _
        Public Property Bi() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Bi)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                ' Assigning any Integer here, 0 included, makes the column non-empty. That is a
                ' different state from an empty column, even though both read back as 0.
                SetColumnValue(Columns.Bi, value)
            End Set
        End Property

        ''' <summary>
        ''' Companion flag for Bi with three outcomes on assignment: False empties the column, True
        ''' on an empty column writes 0, and True on a filled column changes nothing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property BiHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Bi).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Bi)
                ' Example: with the column empty, Bi reads 0 and BiHasValue False. Assigning
                ' BiHasValue = True writes 0, after which the flag reads True and Bi still reads
                ' 0. Assigning Bi = 42 and then BiHasValue = True leaves 42 in place. Assigning
                ' BiHasValue = False then empties the column again, and Bi reads 0.
                If value = False Then
                    SetColumnValue(Columns.Bi, Nothing)
                ElseIf value And current.HasValue = False Then
                    ' The ElseIf above uses VB's non-short-circuit And, and the comparison binds
                    ' tighter than And, so it reads value And (current.HasValue = False). Both
                    ' operands are plain Booleans already computed, so evaluating both has no side
                    ' effect.
                    SetColumnValue(Columns.Bi, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Data_Bi follows the Nascimento pattern exactly: an empty column reads as 1900-01-01, and
        ''' Data_BiHasValue carries the emptiness. It is independent of Bi, so Bi can hold a value
        ''' while Data_Bi is empty, or the other way round.
        ''' </summary>
        <XmlAttribute("Data_Bi")> _
        Public Property Data_Bi() As DateTime
            Get
                Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data_Bi)
                If result.HasValue = False Then
                    Dim resultDefault As DateTime = New DateTime(1900, 1, 1)
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data_Bi, value)
            End Set
        End Property

        ''' <summary>
        ''' When a caller needs Bi and Data_Bi to be complete together, both flags must be checked
        ''' separately; nothing here keeps the two columns filled or emptied together.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Data_BiHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.Data_Bi).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data_Bi)
                If value = False Then
                    SetColumnValue(Columns.Data_Bi, Nothing)
                ElseIf value And current.HasValue = False Then
                    ' The date written here matches the getter's fallback, so turning the flag on
                    ' does not change what Data_Bi reports, only whether the column is stored as
                    ' empty.
                    SetColumnValue(Columns.Data_Bi, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Residencia is a plain string column with no default and no HasValue companion, so its
        ''' empty state is whatever GetColumnValue returns for it.
        ''' </summary>
        <XmlAttribute("Residencia")> _
        Public Property Residencia() As String
            Get
                Return GetColumnValue(Of String)(Columns.Residencia)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Residencia, value)
            End Set
        End Property

        ''' <summary>
        ''' TELEFONE1 through TELEFONE3 are three separate columns with no ordering rule between
        ''' them. Filling TELEFONE3 while TELEFONE1 is empty is accepted, and no setter copies or
        ''' shifts values between them.
        ''' </summary>
        <XmlAttribute("TELEFONE1")> _
        Public Property TELEFONE1() As String
            Get
                Return GetColumnValue(Of String)(Columns.TELEFONE1)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.TELEFONE1, value)
            End Set
        End Property

        <XmlAttribute("TELEFONE2")> _
        Public Property TELEFONE2() As String
            Get
                Return GetColumnValue(Of String)(Columns.TELEFONE2)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.TELEFONE2, value)
            End Set
        End Property

        <XmlAttribute("TELEFONE3")> _
        Public Property TELEFONE3() As String
            Get
                Return GetColumnValue(Of String)(Columns.TELEFONE3)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.TELEFONE3, value)
            End Set
        End Property

        ''' <summary>
        ''' Fax and Email are stored exactly as given; neither setter checks the format.
        ''' </summary>
        <XmlAttribute("Fax")> _
        Public Property Fax() As String
            Get
                Return GetColumnValue(Of String)(Columns.Fax)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Fax, value)
            End Set
        End Property

        <XmlAttribute("Email")> _
        Public Property Email() As String
            Get
                Return GetColumnValue(Of String)(Columns.Email)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Email, value)
            End Set
        End Property

        ''' <summary>
        ''' Deslocado reads an empty column as False, so False is ambiguous between a stored False
        ''' and no value; DeslocadoHasValue separates the two.
        ''' </summary>
        <XmlAttribute("Deslocado")> _
        Public Property Deslocado() As Boolean
            Get
                Dim result As Boolean? = GetColumnValue(Of Boolean?)(Columns.Deslocado)
                If result.HasValue = False Then
                    Dim resultDefault As Boolean = False
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Assigning False here stores an actual False. Assigning False to
                ' DeslocadoHasValue instead empties the column.
                SetColumnValue(Columns.Deslocado, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DeslocadoHasValue() As Boolean
            Get
                If GetColumnValue(Of Boolean?)(Columns.Deslocado).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Boolean? = GetColumnValue(Of Boolean?)(Columns.Deslocado)
                If value = False Then
                    SetColumnValue(Columns.Deslocado, Nothing)
                ElseIf value And current.HasValue = False Then
                    ' For Boolean columns, turning the flag on writes False, matching the getter's
                    ' fallback, so Deslocado still reads False afterwards.
                    SetColumnValue(Columns.Deslocado, False)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Tempo_Percurso is stored as an Integer with no unit conversion or range check: negative
        ''' values pass through the setter unchanged, and an empty column reads as 0.
        ''' </summary>
        <XmlAttribute("Tempo_Percurso")> _
        Public Property Tempo_Percurso() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Tempo_Percurso)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Tempo_Percurso, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Tempo_PercursoHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Tempo_Percurso).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Tempo_Percurso)
                If value = False Then
                    SetColumnValue(Columns.Tempo_Percurso, Nothing)
                ElseIf value And current.HasValue = False Then
                    ' Turning the flag on writes 0 only when the column is empty; a stored value
                    ' such as 25 is kept as it is.
                    SetColumnValue(Columns.Tempo_Percurso, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' N_Benef is held as a String rather than a number, so leading zeros or other characters a
        ''' caller supplies are kept exactly as given.
        ''' </summary>
        <XmlAttribute("N_Benef")> _
        Public Property N_Benef() As String
            Get
                Return GetColumnValue(Of String)(Columns.N_Benef)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.N_Benef, value)
            End Set
        End Property

        ''' <summary>
        ''' Fotografia mirrors Deslocado: a Boolean column whose empty state reads as False.
        ''' </summary>
        <XmlAttribute("Fotografia")> _
        Public Property Fotografia() As Boolean
            Get
                Dim result As Boolean? = GetColumnValue(Of Boolean?)(Columns.Fotografia)
                If result.HasValue = False Then
                    Dim resultDefault As Boolean = False
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.Fotografia, value)
            End Set
        End Property

        ''' <summary>
        ''' Reading FotografiaHasValue never changes the column. Only its setter writes, and only in
        ''' the two cases handled below.
        ''' </summary>
        <XmlIgnore()> _
        Public Property FotografiaHasValue() As Boolean
            Get
                If GetColumnValue(Of Boolean?)(Columns.Fotografia).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Boolean? = GetColumnValue(Of Boolean?)(Columns.Fotografia)
                If value = False Then
                    SetColumnValue(Columns.Fotografia, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Fotografia, False)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Id_Servico_Social, like the other Id_ columns below, reads an empty column as 0. Code
        ''' that treats 0 as a real identifier cannot tell it from an empty column without the
        ''' matching HasValue flag.
        ''' </summary>
        <XmlAttribute("Id_Servico_Social")> _
        Public Property Id_Servico_Social() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Servico_Social)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Servico_Social, value)
            End Set
        End Property

        ''' <summary>
        ''' Recomputed from the stored value on every read, so it reflects the latest SetColumnValue
        ''' call made for this column through either property.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Id_Servico_SocialHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Servico_Social).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Servico_Social)
                If value = False Then
                    SetColumnValue(Columns.Id_Servico_Social, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Id_Servico_Social, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Id_Naturalidade and Id_Nacionalidade are separate columns with the same 0 fallback, and
        ''' neither setter looks at the other.
        ''' </summary>
        <XmlAttribute("Id_Naturalidade")> _
        Public Property Id_Naturalidade() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Naturalidade)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Naturalidade, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_NaturalidadeHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Naturalidade).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Naturalidade)
                If value = False Then
                    SetColumnValue(Columns.Id_Naturalidade, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Id_Naturalidade, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Id_Nacionalidade")> _
        Public Property Id_Nacionalidade() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Nacionalidade)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Nacionalidade, value)
            End Set
        End Property

        ''' <summary>
        ''' Assigning True to this flag on a filled column, say one holding 7, leaves 7 in place;
        ''' only an empty column receives 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Id_NacionalidadeHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Nacionalidade).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Nacionalidade)
                If value = False Then
                    SetColumnValue(Columns.Id_Nacionalidade, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Id_Nacionalidade, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Id_Codigo_Postal is an Integer column, so only a numeric value is kept here, and the
        ''' setter accepts any Integer, including 0 and negatives.
        ''' </summary>
        <XmlAttribute("Id_Codigo_Postal")> _
        Public Property Id_Codigo_Postal() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Codigo_Postal)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Codigo_Postal, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_Codigo_PostalHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Codigo_Postal).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Codigo_Postal)
                If value = False Then
                    SetColumnValue(Columns.Id_Codigo_Postal, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Id_Codigo_Postal, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Codigo_Deficiencia, Codigo_Transporte and the Codigo_Nivel_ and Codigo_Socio_ pairs
        ''' share one pattern: a nullable Integer read, a 0 fallback, and a HasValue flag that
        ''' writes 0 when turned on over an empty column.
        ''' </summary>
        <XmlAttribute("Codigo_Deficiencia")> _
        Public Property Codigo_Deficiencia() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Deficiencia)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Codigo_Deficiencia, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Codigo_DeficienciaHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Codigo_Deficiencia).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Deficiencia)
                If value = False Then
                    ' Writing Nothing here is what makes Codigo_DeficienciaHasValue read False
                    ' afterwards. Assigning 0 through Codigo_Deficiencia would instead leave the
                    ' flag True.
                    SetColumnValue(Columns.Codigo_Deficiencia, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Codigo_Deficiencia, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Codigo_Transporte")> _
        Public Property Codigo_Transporte() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Transporte)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Codigo_Transporte, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Codigo_TransporteHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Codigo_Transporte).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Transporte)
                If value = False Then
                    SetColumnValue(Columns.Codigo_Transporte, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Codigo_Transporte, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Codigo_Nivel_Pai and Codigo_Nivel_Mae are stored in separate columns; setting one never
        ''' fills or clears the other.
        ''' </summary>
        <XmlAttribute("Codigo_Nivel_Pai")> _
        Public Property Codigo_Nivel_Pai() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Nivel_Pai)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Codigo_Nivel_Pai, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Codigo_Nivel_PaiHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Codigo_Nivel_Pai).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Nivel_Pai)
                If value = False Then
                    SetColumnValue(Columns.Codigo_Nivel_Pai, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Codigo_Nivel_Pai, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Codigo_Nivel_Mae")> _
        Public Property Codigo_Nivel_Mae() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Nivel_Mae)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Codigo_Nivel_Mae, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Codigo_Nivel_MaeHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Codigo_Nivel_Mae).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Nivel_Mae)
                If value = False Then
                    SetColumnValue(Columns.Codigo_Nivel_Mae, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Codigo_Nivel_Mae, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Codigo_Socio_ pair is independent in the same way: each column and its flag are
        ''' handled on their own.
        ''' </summary>
        <XmlAttribute("Codigo_Socio_Pai")> _
        Public Property Codigo_Socio_Pai() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Socio_Pai)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Codigo_Socio_Pai, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Codigo_Socio_PaiHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Codigo_Socio_Pai).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Socio_Pai)
                If value = False Then
                    SetColumnValue(Columns.Codigo_Socio_Pai, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Codigo_Socio_Pai, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Codigo_Socio_Mae")> _
        Public Property Codigo_Socio_Mae() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Socio_Mae)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Codigo_Socio_Mae, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Codigo_Socio_MaeHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Codigo_Socio_Mae).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Codigo_Socio_Mae)
                If value = False Then
                    SetColumnValue(Columns.Codigo_Socio_Mae, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Codigo_Socio_Mae, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' None of the setters in this region fills Id_Utilizador or Id_Posto when other properties
        ''' change, so a caller that wants them recorded must assign them itself.
        ''' </summary>
        <XmlAttribute("Id_Utilizador")> _
        Public Property Id_Utilizador() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Utilizador)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Utilizador, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_UtilizadorHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Utilizador).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Utilizador)
                If value = False Then
                    SetColumnValue(Columns.Id_Utilizador, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Id_Utilizador, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Id_Posto")> _
        Public Property Id_Posto() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Posto)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Posto, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_PostoHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Posto).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Posto)
                If value = False Then
                    SetColumnValue(Columns.Id_Posto, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Id_Posto, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' No setter in this region stamps Data_Alt. It changes only when a caller assigns it or
        ''' its HasValue flag, and it reads as 1900-01-01 when empty.
        ''' </summary>
        <XmlAttribute("Data_Alt")> _
        Public Property Data_Alt() As DateTime
            Get
                Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data_Alt)
                If result.HasValue = False Then
                    Dim resultDefault As DateTime = New DateTime(1900, 1, 1)
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data_Alt, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Data_AltHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.Data_Alt).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data_Alt)
                If value = False Then
                    SetColumnValue(Columns.Data_Alt, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Data_Alt, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Hora_Alt is a DateTime column separate from Data_Alt, and the getter returns the full
        ''' stored DateTime, date part included. An empty column falls back to 1900-01-01 00:00:00,
        ''' so callers reading only the time of day see midnight.
        ''' </summary>
        <XmlAttribute("Hora_Alt")> _
        Public Property Hora_Alt() As DateTime
            Get
                Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.Hora_Alt)
                If result.HasValue = False Then
                    Dim resultDefault As DateTime = New DateTime(1900, 1, 1)
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Hora_Alt, value)
            End Set
        End Property

        ''' <summary>
        ''' Example: with Hora_Alt empty, assigning True here writes 1900-01-01 00:00:00. Hora_Alt
        ''' keeps reading midnight, but Hora_AltHasValue now reads True.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Hora_AltHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.Hora_Alt).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.Hora_Alt)
                If value = False Then
                    SetColumnValue(Columns.Hora_Alt, Nothing)
                ElseIf value And current.HasValue = False Then
                    SetColumnValue(Columns.Hora_Alt, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Id_GrupoCultural follows the Id_ pattern, with 0 as its empty-column value.
        ''' </summary>
        <XmlAttribute("Id_GrupoCultural")> _
        Public Property Id_GrupoCultural() As Integer
            Get
                Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_GrupoCultural)
                If result.HasValue = False Then
                    Dim resultDefault As Integer = 0
                    Return resultDefault
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_GrupoCultural, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_GrupoCulturalHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_GrupoCultural).HasValue = False Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_GrupoCultural)
                If value = False Then
                    SetColumnValue(Columns.Id_GrupoCultural, Nothing)
                ElseIf value And current.HasValue = False Then
                    ' As with the other nullable columns, this is the only branch that writes a
                    ' default. Assigning True over a filled column leaves it untouched, while
                    ' False is written even when the column is already empty.
                    SetColumnValue(Columns.Id_GrupoCultural, 0)
                End If
            End Set
        End Property

#End Region

    End Class
End Namespace
