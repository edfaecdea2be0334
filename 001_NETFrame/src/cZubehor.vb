Public Class cZubehor
  Public Material As enMaterial = enMaterial.Stahl
  Public MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank
  Public StabDurchmesser As Integer = 10
  Public ZubehorGruppe As enZubehorGruppe = enZubehorGruppe.AnschlussSet
  Public ZubehorOption As enZubehorOption = enZubehorOption.Linksgewinde
  ''' <summary>
  ''' This default agrees with the group and option above; nothing here keeps the three fields
  ''' consistent when one changes.
  ''' </summary>
  Public Zubehorteil As enZubehorteil = enZubehorteil.AnschlussSet_Linksgewinde
End Class
