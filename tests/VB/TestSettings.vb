' The tests share process-wide state (Repositories.Current, the language instances, the test databases),
' so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
