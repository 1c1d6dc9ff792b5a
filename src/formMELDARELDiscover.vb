Imports MELDAREL.Device

Public Class formMELDARELDiscover

End Class
