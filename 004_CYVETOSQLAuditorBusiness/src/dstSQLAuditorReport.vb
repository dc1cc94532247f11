Partial Class dstSQLAuditorReport
End Class
