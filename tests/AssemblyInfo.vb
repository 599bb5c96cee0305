' The program's windows and its module state are shared: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
