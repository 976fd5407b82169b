' The program's globals (SysVar) and its windows are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
