Public Class VIPUnits
    ' Units dialog; SetFormOutlook sets its box properties with those of the other dialogs.
End Class
