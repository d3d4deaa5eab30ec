' The tests share the program's modules and the stand-in databases: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
