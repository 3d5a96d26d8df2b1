Partial Class MultiColumnComboBox

End Class
