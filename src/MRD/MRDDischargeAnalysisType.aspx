This is a marker file for the precompiled page; its class is ASP.mrd_mrddischargeanalysistype_aspx in bin/App.dll.
