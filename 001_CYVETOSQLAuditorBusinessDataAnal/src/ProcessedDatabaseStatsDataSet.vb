Partial Class ProcessedDatabaseStatsDataSet

End Class
