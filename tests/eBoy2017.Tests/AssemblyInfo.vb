' The program keeps its state in mdlMain's globals and one shared connection, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
