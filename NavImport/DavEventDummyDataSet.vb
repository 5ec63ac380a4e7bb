Partial Class DavEventDummyDataSet
End Class
