Namespace LORRALOR
Public Enum eBolzenTyp
	HAB_H = 0
	HAB_S = 1
	HAB_MH = 2
	HAB_MS = 3
End Enum

''' <summary>
''' Values are explicit; any cast from integers to these members depends on them staying fixed,
''' NONE_9 at 8 included.
''' </summary>
Public Enum eFailureMode
	Steel_Failure = 0           ' Steel failure
	Pullout_Failure = 1           ' Pullout failure
	Concrete_Failure = 2          ' Concrete cone failure
	localConcrete_break = 3       ' Local concrete break out 
	Steel_failure_transverseToload = 4  ' Steel failure (anchor bending) 
	Concrete_failure_LAS = 5
	Anchor_reinforcement = 6         ' Anchor reinforcement 
	Concrete_edge_failure_2 = 7           ' Concrete edge failure 
	NONE_9 = 8                         ' NONE
	Maximum_loaded_side = 9          ' Maximum loaded side
	Tensile_traverse_tensile_interaction = 10 ' Tensile traverse tensile interaction
	Bending = 11           ' Bending
	NONE = 12                      ' none
End Enum


End Namespace
