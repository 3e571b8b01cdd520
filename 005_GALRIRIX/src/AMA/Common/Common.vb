Imports System.Data.SqlClient

Namespace AMA.Common
''' <summary>
''' All edition flags start False. This module does not keep them mutually exclusive, so checks
''' should not assume that only one is True.
''' </summary>
Public Module Common

    ''' <summary>
    ''' Признак того, что текущая база полная версия ПРО ПЛЮС
    ''' </summary>
    Public g_IsProPlus As Boolean = False

    ''' <summary>
    ''' Признак того, что текущая база это ПРО
    ''' </summary>
    Public g_IsPro As Boolean = False

    ''' <summary>
    ''' Признак того, что текущая база это ЛАЙТ
    ''' </summary>
    Public g_IsLite As Boolean = False

    ''' <summary>
    ''' Признак того, что текущая база является Enterprise.
    ''' </summary>
    <Obsolete("Данная редакция является архивной и постепенно она будет удаляться из программы, используйте свойство g_IsProPlus")>
    Public g_IsEnterprise As Boolean = False

End Module

End Namespace
