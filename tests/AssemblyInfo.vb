' The tests share the settings in the registry, the pipe name and the module state of the parts,
' so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
