Namespace ResourceKeys
    ''' <summary>
    ''' Stands for the index table that names the image resources of ImageResources, and its base
    ''' name. The table is not in the tree and is not rebuilt: every index answers the empty name,
    ''' which finds no resource, so ImageResources finds no image set.
    ''' </summary>
    Friend Module ResourceKeys
        Friend Function GetString(index As Integer) As String
            Return String.Empty
        End Function

        ''' <summary>Same lookup as GetString.</summary>
        Friend Function DecodeString(index As Integer) As String
            Return GetString(index)
        End Function

        ''' <summary>Same lookup as GetString.</summary>
        Friend Function Du2D6HrmKt(index As Integer) As String
            Return GetString(index)
        End Function
    End Module
End Namespace
