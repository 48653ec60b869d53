' Lets a control expose its associated label through the ILabelAsoc contract.
Namespace Controles
Public Interface IHasLabelAsoc
    Property LabelAsoc As ILabelAsoc
End Interface
End Namespace
