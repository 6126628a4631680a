Partial Class frmPivEnergyModelingTool

End Class
