' Holds three public lists of DeptorInfo records and writes them as a three-section text journal
' into a StringBuilder supplied by the caller. All three lists must be set before FormatJournal
' runs.
Namespace BO
    Public Class CorrectionInfo
        Public Deleted As ArrayList
        Public Changed As ArrayList
        Public Added As ArrayList

        '/// <summary>
        '/// формирует журнал, который попадает в буфер
        '/// </summary>
        Public Sub FormatJournal(ByVal sb As Text.StringBuilder)
            sb.Append("Будут удалены предприятия:" + vbNewLine)
            ' Added entries are listed under the removal heading, so the journal describes undoing
            ' them. A Nothing list throws here, and an empty list still prints its heading.
            For Each itm As DeptorInfo In Me.Added
                sb.AppendFormat("  - {0} ({1})" + vbNewLine, itm.Name, itm.FullName)
            Next
            sb.Append(vbNewLine)

            sb.Append("Будут восстановлены названия предприятий:" + vbNewLine)
            For Each itm As DeptorInfo In Me.Changed
                sb.AppendFormat("  - {0} ({1})" + vbNewLine, itm.Name, itm.FullName)
            Next
            sb.Append(vbNewLine)

            sb.Append("Будут созданы заново удаленные предприятия:" + vbNewLine)
            ' Deleted entries are listed for re-creation. No blank line follows this last section.
            For Each itm As DeptorInfo In Me.Deleted
                sb.AppendFormat("  - {0} ({1})" + vbNewLine, itm.Name, itm.FullName)
            Next
        End Sub


    End Class
End Namespace
