Partial Class ItemsForBiddingDS
End Class
