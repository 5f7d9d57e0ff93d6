Public Partial Class TopologyHelp

End Class
