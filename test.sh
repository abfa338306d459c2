#!/usr/bin/env bash
# Builds all three parts, serves both sites, runs every test, then stops the sites.
set -e
cd "$(dirname "$0")"
dotnet build QuizApp.slnx -nologo -v q
trap 'kill $(jobs -p) 2>/dev/null' EXIT
serve() {
  ./serve.sh "$1" "$2" &
  for try in $(seq 120); do curl -sf "http://127.0.0.1:$2/$3" >/dev/null && return; sleep 1; done
}
serve QuizEngineWebDraftA 8080 StartQuiz.aspx
serve WebApplication1 8090 mtest.aspx
dotnet test tests --no-build
