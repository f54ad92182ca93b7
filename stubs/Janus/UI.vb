' Stand-in for Janus.Windows.UI (Janus Systems' UI library), the values its docking panels take
' in the designers: InheritableBoolean, which panel options such as CloseButtonVisible use
' (Default: take the manager's setting).
Namespace Janus.Windows.UI
    Public Enum InheritableBoolean
        [Default] = 0
        [False] = 2
    End Enum
End Namespace
