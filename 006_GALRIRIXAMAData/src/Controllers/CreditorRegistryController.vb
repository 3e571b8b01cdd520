Imports AMA.Common.Collentions.Extensions
Namespace Controllers
	Public Class CreditorRegistryController


		''' <summary>
		''' Расчет сумм исполнения для реестра кредитора
		''' </summary>
		''' <param name="registryRow">Строка реестра кредитора</param>
		''' <param name="claims">Набор требований реестра кредитора. Передается по ссылке (для удаления ненужных)</param>
		''' <param name="histories">Набор истории исполнения</param>
		''' <param name="dictOutcomes">Исходы. Если id исхода в словаре, то можно взять из него, иначе - запрос</param>
		Public Shared Sub SetPaidSumInCreditorRegistry(registryRow As CreditorRegistryDS.CreditorRegistryRow,
											 claims As List(Of CreditorRegistryDS.CreditorClaimRow),
											 histories As List(Of CreditorRegistryDS.CreditorClaimHistoryRow),
											 dictOutcomes As Dictionary(Of Guid, Boolean))

			' Maps a group id to the claim of this registry that carries it. If two such claims
			' share a group id, the later one is kept.
			Dim dictGroupIds As New Dictionary(Of Guid, Guid)
			Dim claimsInGroups As New List(Of CreditorRegistryDS.CreditorClaimRow)
			For Each claim In claims.Where(Function(x) x.registry_id = registryRow.registry_id)
				' Part 3 takes only claims that reference another claim. Other parts take only
				' claims without a reference.
				If registryRow.part = 3 AndAlso Not claim.Isclaim_ref_idNull AndAlso claim.claim_ref_id <> Guid.Empty Then
					claimsInGroups.Add(claim)
					If Not claim.Isclaim_group_idNull AndAlso claim.claim_group_id <> Guid.Empty Then
						dictGroupIds(claim.claim_group_id) = claim.claim_id
					End If
				End If
				If registryRow.part <> 3 Then
					If claim.Isclaim_ref_idNull OrElse claim.claim_ref_id = Guid.Empty Then
						claimsInGroups.Add(claim)
						If Not claim.Isclaim_group_idNull AndAlso claim.claim_group_id <> Guid.Empty Then
							dictGroupIds(claim.claim_group_id) = claim.claim_id
						End If
					End If
				End If
			Next
			If dictGroupIds.Any Then
				' Pulls in claims from other registries that share a group with a claim here,
				' using the same reference filter.
				For Each claim In claims.Where(Function(x) x.registry_id <> registryRow.registry_id AndAlso
							Not x.Isclaim_group_idNull AndAlso x.claim_group_id <> Guid.Empty AndAlso
							dictGroupIds.ContainsKey(x.claim_group_id))
					If registryRow.part = 3 AndAlso Not claim.Isclaim_ref_idNull AndAlso claim.claim_ref_id <> Guid.Empty Then
						claimsInGroups.Add(claim)
					End If
					If registryRow.part <> 3 Then
						If claim.Isclaim_ref_idNull OrElse claim.claim_ref_id = Guid.Empty Then
							claimsInGroups.Add(claim)
						End If
					End If
				Next
			End If

			For Each claimRow In claimsInGroups

				' Ungrouped claims and their history rows are removed from the caller's lists so
				' later calls do not count them again. Grouped claims stay because other
				' registries can still reach them through their group.
				Dim removeClaimInGroup As Boolean = claimRow.Isclaim_group_idNull OrElse claimRow.claim_group_id = Guid.Empty
				SetTotalPaidSumByClaim(registryRow, claimRow, histories, dictOutcomes, removeClaimInGroup)
				If removeClaimInGroup Then claims.Remove(claimRow)

			Next
			' Rounding happens once, after all payments are summed. Example: claim sum 1000 and
			' paid 250.456 give paid 250.46, rest 749.54, paid percent 25.05 and rest percent
			' 74.95.
			registryRow._paid_sum = Math.Round(registryRow._paid_sum, 2)

			registryRow._sum_rest = registryRow._claim_sum - registryRow._paid_sum
			registryRow._confirmed_sum_rest = registryRow._claim_sum - registryRow._confirmed_sum_paid

			' With a zero or negative claim sum the percentages are left as they were, which also
			' avoids division by zero.
			If registryRow._claim_sum > 0 Then
				'Процент выплаты от суммы требования
				registryRow._paid_percent = Math.Round(registryRow._paid_sum / registryRow._claim_sum * 100, 2)

				'Процент остатка долга от суммы требования
				registryRow._rest_percent = 100 - registryRow._paid_percent


				'Процент выплаты от суммы требования для подтвержденных сумм
				registryRow._confirmed_paid_percent = Math.Round(registryRow._confirmed_sum_paid / registryRow._claim_sum * 100, 2)

				'Процент остатка долга от суммы требования для подвтержденных сумм
				registryRow._confirmed_rest_percent = 100 - registryRow._confirmed_paid_percent
			End If
		End Sub

		''' <summary>
		''' Расчет сумм исполнения по выбранному требованию
		''' </summary>
		''' <param name="registryRow">Строка реестра кредитора</param>
		''' <param name="claimRow">Строка требования</param>
		''' <param name="histories">Все исполнения</param>
		''' <param name="dictOutcomes">Исходы. Если id исхода в словаре, то можно взять из него, иначе - запрос</param>
		Public Shared Sub SetTotalPaidSumByClaim(registryRow As CreditorRegistryDS.CreditorRegistryRow,
												 claimRow As CreditorRegistryDS.CreditorClaimRow,
												 histories As List(Of CreditorRegistryDS.CreditorClaimHistoryRow),
												 dictOutcomes As Dictionary(Of Guid, Boolean),
												 Optional removeHistFromList As Boolean = False)

			' ToArray takes a snapshot, so removing from histories inside the loop does not break
			' the enumeration.
			Dim claimHistories = histories.Where(Function(x) x.claim_id = claimRow.claim_id).ToArray

			For Each history In claimHistories
				'Устанавливаем подтверждение исхода
				'Исходы могут меняться, поэтому нельзя связывать потоки.
				If history.Isoutcome_idNull Then
					history._outcome_is_confirmed = True
				Else
					' A missing outcome id, like a NULL one, counts as confirmed.
					If dictOutcomes.ContainsKey(history.outcome_id) Then
						history._outcome_is_confirmed = dictOutcomes(history.outcome_id)
					Else 'Такого исхода не нашлось.
						'Изменена процедура, все выгружаемы исходы выгружаются в dictOutcomes
						history._outcome_is_confirmed = True

					End If
				End If

				If Not history.Issum_paidNull Then
					Dim regRowForEdit = registryRow
					' Sums are added onto the row's current values, and nothing here resets them
					' first.
					regRowForEdit._paid_sum += history.sum_paid
					If history._outcome_is_confirmed Then regRowForEdit._confirmed_sum_paid += history.sum_paid
				End If

				If removeHistFromList Then histories.Remove(history)
			Next
		End Sub

	End Class
End Namespace
