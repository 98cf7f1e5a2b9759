' The program keeps its state in modules and forms, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
