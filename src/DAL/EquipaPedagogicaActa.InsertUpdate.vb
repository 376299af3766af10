' Static helpers that write one M_EquipaPedagogicaActas row from plain parameter values, so an
' ObjectDataSource can bind insert and update straight to them. Both copy every column value onto
' a fresh record and then call Save. The only difference between them is that Update supplies the
' primary key and clears IsNew.
Imports System.Web
Imports System.Web.Caching
Imports System.Threading
Imports SubSonic

Namespace DAL
''' <summary>
''' Controller class for M_EquipaPedagogicaActas
''' </summary>
Partial Public Class EquipaPedagogicaActa
    Inherits ActiveRecord(Of EquipaPedagogicaActa)


    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(varFk_Turma As Int32, varData As DateTime, varHora As String, varFk_Presidente As Int32, varFk_Secretario As Int32, varActa As String, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varActaBloqueada As Boolean)
        ' The parameterless constructor marks the record as new, so Save here inserts a row, and
        ' the auto-increment key is left for the database to assign.
        Dim item As New EquipaPedagogicaActa()

        item.Fk_Turma = varFk_Turma
        item.Data = varData
        item.Hora = varHora
        item.Fk_Presidente = varFk_Presidente
        item.Fk_Secretario = varFk_Secretario
        item.Acta = varActa
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.ActaBloqueada = varActaBloqueada

        ' Under ASP.NET the web request's user name is passed to Save. Outside a request, such as
        ' in a background thread or a test, the thread principal's name is used instead.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(varPk_EquipaPedagogicaActas As Int32, varFk_Turma As Int32, varData As DateTime, varHora As String, varFk_Presidente As Int32, varFk_Secretario As Int32, varActa As String, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varActaBloqueada As Boolean)
        ' Starts from a new, defaulted record rather than loading the existing row, so the stored
        ' row takes every value passed in. A caller that passes stale CreatedOn or CreatedBy
        ' values will overwrite the stored ones.
        Dim item As New EquipaPedagogicaActa()

        item.Pk_EquipaPedagogicaActas = varPk_EquipaPedagogicaActas
        item.Fk_Turma = varFk_Turma
        item.Data = varData
        item.Hora = varHora
        item.Fk_Presidente = varFk_Presidente
        item.Fk_Secretario = varFk_Secretario
        item.Acta = varActa
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.ActaBloqueada = varActaBloqueada
        ' This must come after the key is set. Clearing IsNew makes Save update the row identified
        ' by Pk_EquipaPedagogicaActas; without it Save would insert a duplicate row with a new
        ' key.
        item.IsNew = False

        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

End Class
End Namespace
