Partial Public Class UsageLogDataset


End Class
